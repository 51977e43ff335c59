Partial Class frmAddBadWord
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents txtBadWord As System.Windows.Forms.TextBox
    Friend WithEvents radKickWord As System.Windows.Forms.RadioButton
    Friend WithEvents radBanWord As System.Windows.Forms.RadioButton
    Friend WithEvents btnAddWord As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddBadWord))
        Me.txtBadWord = New System.Windows.Forms.TextBox()
        Me.radKickWord = New System.Windows.Forms.RadioButton()
        Me.radBanWord = New System.Windows.Forms.RadioButton()
        Me.btnAddWord = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtBadWord
        '
        Me.txtBadWord.Location = New System.Drawing.Point(8, 24)
        Me.txtBadWord.Name = "txtBadWord"
        Me.txtBadWord.Size = New System.Drawing.Size(168, 21)
        Me.txtBadWord.TabIndex = 0
        '
        'radKickWord
        '
        Me.radKickWord.Appearance = System.Windows.Forms.Appearance.Button
        Me.radKickWord.Checked = True
        Me.radKickWord.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radKickWord.Location = New System.Drawing.Point(8, 56)
        Me.radKickWord.Name = "radKickWord"
        Me.radKickWord.Size = New System.Drawing.Size(80, 24)
        Me.radKickWord.TabIndex = 1
        Me.radKickWord.TabStop = True
        Me.radKickWord.Text = "Kick Word"
        Me.radKickWord.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'radBanWord
        '
        Me.radBanWord.Appearance = System.Windows.Forms.Appearance.Button
        Me.radBanWord.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.radBanWord.Location = New System.Drawing.Point(96, 56)
        Me.radBanWord.Name = "radBanWord"
        Me.radBanWord.Size = New System.Drawing.Size(80, 24)
        Me.radBanWord.TabIndex = 1
        Me.radBanWord.Text = "Ban Word"
        Me.radBanWord.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnAddWord
        '
        Me.btnAddWord.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAddWord.Location = New System.Drawing.Point(8, 88)
        Me.btnAddWord.Name = "btnAddWord"
        Me.btnAddWord.Size = New System.Drawing.Size(168, 32)
        Me.btnAddWord.TabIndex = 2
        Me.btnAddWord.Text = "Add Kick/Ban Word"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(168, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Enter bad word to add:"
        '
        'frmAddBadWord
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(186, 125)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnAddWord)
        Me.Controls.Add(Me.radKickWord)
        Me.Controls.Add(Me.txtBadWord)
        Me.Controls.Add(Me.radBanWord)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddBadWord"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Add Bad Word"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
