Partial Class frmAddMsg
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
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtEnterAnnouncement As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtInterval As System.Windows.Forms.TextBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents txtStartDelay As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddMsg))
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtEnterAnnouncement = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtInterval = New System.Windows.Forms.TextBox()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.txtStartDelay = New System.Windows.Forms.TextBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(168, 48)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(136, 16)
        Me.Label31.TabIndex = 7
        Me.Label31.Text = "Repeat Interval (secs):"
        '
        'txtEnterAnnouncement
        '
        Me.txtEnterAnnouncement.Location = New System.Drawing.Point(8, 24)
        Me.txtEnterAnnouncement.MaxLength = 243
        Me.txtEnterAnnouncement.Name = "txtEnterAnnouncement"
        Me.txtEnterAnnouncement.Size = New System.Drawing.Size(544, 21)
        Me.txtEnterAnnouncement.TabIndex = 5
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(8, 48)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(112, 16)
        Me.Label29.TabIndex = 8
        Me.Label29.Text = "Start Delay (secs):"
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(8, 8)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(296, 16)
        Me.Label30.TabIndex = 6
        Me.Label30.Text = "Enter message text (Max Length 243 characters):"
        '
        'txtInterval
        '
        Me.txtInterval.Location = New System.Drawing.Point(304, 48)
        Me.txtInterval.Name = "txtInterval"
        Me.txtInterval.Size = New System.Drawing.Size(32, 21)
        Me.txtInterval.TabIndex = 10
        Me.txtInterval.Text = "60"
        Me.txtInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnAdd
        '
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAdd.Location = New System.Drawing.Point(480, 48)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(72, 24)
        Me.btnAdd.TabIndex = 11
        Me.btnAdd.Text = "Add"
        '
        'txtStartDelay
        '
        Me.txtStartDelay.Location = New System.Drawing.Point(120, 48)
        Me.txtStartDelay.Name = "txtStartDelay"
        Me.txtStartDelay.Size = New System.Drawing.Size(32, 21)
        Me.txtStartDelay.TabIndex = 9
        Me.txtStartDelay.Text = "0"
        Me.txtStartDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnCancel
        '
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCancel.Location = New System.Drawing.Point(392, 48)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 24)
        Me.btnCancel.TabIndex = 11
        Me.btnCancel.Text = "Cancel"
        '
        'frmAddMsg
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(560, 85)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.txtEnterAnnouncement)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.txtInterval)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.txtStartDelay)
        Me.Controls.Add(Me.btnCancel)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddMsg"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Add Announcement Message"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
