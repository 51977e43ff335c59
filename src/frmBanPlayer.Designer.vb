<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBanPlayer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBanPlayer))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.radMM = New System.Windows.Forms.RadioButton
        Me.radPB = New System.Windows.Forms.RadioButton
        Me.radCD = New System.Windows.Forms.RadioButton
        Me.radIP = New System.Windows.Forms.RadioButton
        Me.btnConfirm = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.txtBannedBy = New System.Windows.Forms.TextBox
        Me.lblBannedby = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.radMM)
        Me.GroupBox1.Controls.Add(Me.radPB)
        Me.GroupBox1.Controls.Add(Me.radCD)
        Me.GroupBox1.Controls.Add(Me.radIP)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(145, 122)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Choose Ban Method"
        '
        'radMM
        '
        Me.radMM.AutoSize = True
        Me.radMM.Enabled = False
        Me.radMM.Location = New System.Drawing.Point(11, 89)
        Me.radMM.Name = "radMM"
        Me.radMM.Size = New System.Drawing.Size(123, 17)
        Me.radMM.TabIndex = 0
        Me.radMM.Text = "ModManager Ban"
        Me.radMM.UseVisualStyleBackColor = True
        '
        'radPB
        '
        Me.radPB.AutoSize = True
        Me.radPB.Location = New System.Drawing.Point(11, 66)
        Me.radPB.Name = "radPB"
        Me.radPB.Size = New System.Drawing.Size(116, 17)
        Me.radPB.TabIndex = 0
        Me.radPB.Text = "PunkBuster Ban"
        Me.radPB.UseVisualStyleBackColor = True
        '
        'radCD
        '
        Me.radCD.AutoSize = True
        Me.radCD.Location = New System.Drawing.Point(11, 43)
        Me.radCD.Name = "radCD"
        Me.radCD.Size = New System.Drawing.Size(94, 17)
        Me.radCD.TabIndex = 0
        Me.radCD.Text = "Ban CD key"
        Me.radCD.UseVisualStyleBackColor = True
        '
        'radIP
        '
        Me.radIP.AutoSize = True
        Me.radIP.Checked = True
        Me.radIP.Location = New System.Drawing.Point(11, 20)
        Me.radIP.Name = "radIP"
        Me.radIP.Size = New System.Drawing.Size(110, 17)
        Me.radIP.TabIndex = 0
        Me.radIP.TabStop = True
        Me.radIP.Text = "Ban I.P Adress"
        Me.radIP.UseVisualStyleBackColor = True
        '
        'btnConfirm
        '
        Me.btnConfirm.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnConfirm.Location = New System.Drawing.Point(163, 97)
        Me.btnConfirm.Name = "btnConfirm"
        Me.btnConfirm.Size = New System.Drawing.Size(134, 27)
        Me.btnConfirm.TabIndex = 2
        Me.btnConfirm.Text = "Confirm"
        Me.btnConfirm.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCancel.Location = New System.Drawing.Point(163, 12)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(134, 27)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'txtBannedBy
        '
        Me.txtBannedBy.Location = New System.Drawing.Point(163, 67)
        Me.txtBannedBy.Name = "txtBannedBy"
        Me.txtBannedBy.Size = New System.Drawing.Size(134, 21)
        Me.txtBannedBy.TabIndex = 3
        Me.txtBannedBy.Text = "ADMIN"
        Me.txtBannedBy.Visible = False
        '
        'lblBannedby
        '
        Me.lblBannedby.AutoSize = True
        Me.lblBannedby.Location = New System.Drawing.Point(163, 51)
        Me.lblBannedby.Name = "lblBannedby"
        Me.lblBannedby.Size = New System.Drawing.Size(74, 13)
        Me.lblBannedby.TabIndex = 4
        Me.lblBannedby.Text = "Banned By:"
        Me.lblBannedby.Visible = False
        '
        'frmBanPlayer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(309, 137)
        Me.Controls.Add(Me.lblBannedby)
        Me.Controls.Add(Me.txtBannedBy)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnConfirm)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBanPlayer"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Ban Player ##############"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents radMM As System.Windows.Forms.RadioButton
    Friend WithEvents radPB As System.Windows.Forms.RadioButton
    Friend WithEvents radCD As System.Windows.Forms.RadioButton
    Friend WithEvents radIP As System.Windows.Forms.RadioButton
    Friend WithEvents btnConfirm As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtBannedBy As System.Windows.Forms.TextBox
    Friend WithEvents lblBannedby As System.Windows.Forms.Label

End Class
