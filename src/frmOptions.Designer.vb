Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtBanTime As System.Windows.Forms.TextBox
    Friend WithEvents grpBanLength As System.Windows.Forms.GroupBox
    Friend WithEvents radBanRound As System.Windows.Forms.RadioButton
    Friend WithEvents radTimeBan As System.Windows.Forms.RadioButton
    Friend WithEvents radbanPerm As System.Windows.Forms.RadioButton
    Friend WithEvents btnSaveBans As System.Windows.Forms.Button
    Friend WithEvents btnLoadBans As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnLogFile As System.Windows.Forms.Button
    Friend WithEvents btnExpertMode As System.Windows.Forms.Button
    Friend WithEvents chkAutoRefresh As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents radGS As System.Windows.Forms.RadioButton
    Friend WithEvents radBF2CC As System.Windows.Forms.RadioButton

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.radbanPerm = New System.Windows.Forms.RadioButton
        Me.radBanRound = New System.Windows.Forms.RadioButton
        Me.txtBanTime = New System.Windows.Forms.TextBox
        Me.grpBanLength = New System.Windows.Forms.GroupBox
        Me.radTimeBan = New System.Windows.Forms.RadioButton
        Me.btnLogFile = New System.Windows.Forms.Button
        Me.btnExpertMode = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnSaveBans = New System.Windows.Forms.Button
        Me.btnLoadBans = New System.Windows.Forms.Button
        Me.chkAutoRefresh = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.radBF2CC = New System.Windows.Forms.RadioButton
        Me.radGS = New System.Windows.Forms.RadioButton
        Me.grpBanLength.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'radbanPerm
        '
        Me.radbanPerm.Checked = True
        Me.radbanPerm.Location = New System.Drawing.Point(16, 16)
        Me.radbanPerm.Name = "radbanPerm"
        Me.radbanPerm.Size = New System.Drawing.Size(88, 24)
        Me.radbanPerm.TabIndex = 0
        Me.radbanPerm.TabStop = True
        Me.radbanPerm.Text = "Permanent"
        '
        'radBanRound
        '
        Me.radBanRound.Location = New System.Drawing.Point(16, 40)
        Me.radBanRound.Name = "radBanRound"
        Me.radBanRound.Size = New System.Drawing.Size(72, 24)
        Me.radBanRound.TabIndex = 0
        Me.radBanRound.Text = "1 Round"
        '
        'txtBanTime
        '
        Me.txtBanTime.Location = New System.Drawing.Point(16, 96)
        Me.txtBanTime.Name = "txtBanTime"
        Me.txtBanTime.Size = New System.Drawing.Size(80, 21)
        Me.txtBanTime.TabIndex = 1
        Me.txtBanTime.Text = "60"
        '
        'grpBanLength
        '
        Me.grpBanLength.Controls.AddRange(New System.Windows.Forms.Control() {Me.radbanPerm, Me.radBanRound, Me.txtBanTime, Me.radTimeBan})
        Me.grpBanLength.Location = New System.Drawing.Point(8, 8)
        Me.grpBanLength.Name = "grpBanLength"
        Me.grpBanLength.Size = New System.Drawing.Size(112, 128)
        Me.grpBanLength.TabIndex = 2
        Me.grpBanLength.TabStop = False
        Me.grpBanLength.Text = "Length of Ban's"
        '
        'radTimeBan
        '
        Me.radTimeBan.Location = New System.Drawing.Point(16, 64)
        Me.radTimeBan.Name = "radTimeBan"
        Me.radTimeBan.Size = New System.Drawing.Size(88, 24)
        Me.radTimeBan.TabIndex = 0
        Me.radTimeBan.Text = "Time(secs)"
        '
        'btnLogFile
        '
        Me.btnLogFile.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnLogFile.Location = New System.Drawing.Point(128, 56)
        Me.btnLogFile.Name = "btnLogFile"
        Me.btnLogFile.Size = New System.Drawing.Size(80, 32)
        Me.btnLogFile.TabIndex = 3
        Me.btnLogFile.Text = "View LogFile"
        '
        'btnExpertMode
        '
        Me.btnExpertMode.Enabled = False
        Me.btnExpertMode.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnExpertMode.Location = New System.Drawing.Point(0, 136)
        Me.btnExpertMode.Name = "btnExpertMode"
        Me.btnExpertMode.Size = New System.Drawing.Size(8, 16)
        Me.btnExpertMode.TabIndex = 3
        Me.btnExpertMode.Text = "Expert Mode"
        Me.btnExpertMode.Visible = False
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnClose.Location = New System.Drawing.Point(113, 144)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(80, 32)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "Close"
        '
        'btnSaveBans
        '
        Me.btnSaveBans.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSaveBans.Location = New System.Drawing.Point(128, 16)
        Me.btnSaveBans.Name = "btnSaveBans"
        Me.btnSaveBans.Size = New System.Drawing.Size(80, 32)
        Me.btnSaveBans.TabIndex = 3
        Me.btnSaveBans.Text = "Save Ban List"
        '
        'btnLoadBans
        '
        Me.btnLoadBans.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnLoadBans.Location = New System.Drawing.Point(216, 16)
        Me.btnLoadBans.Name = "btnLoadBans"
        Me.btnLoadBans.Size = New System.Drawing.Size(80, 32)
        Me.btnLoadBans.TabIndex = 3
        Me.btnLoadBans.Text = "Load Ban List"
        '
        'chkAutoRefresh
        '
        Me.chkAutoRefresh.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkAutoRefresh.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkAutoRefresh.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAutoRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chkAutoRefresh.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.chkAutoRefresh.ForeColor = System.Drawing.Color.White
        Me.chkAutoRefresh.Location = New System.Drawing.Point(216, 56)
        Me.chkAutoRefresh.Name = "chkAutoRefresh"
        Me.chkAutoRefresh.Size = New System.Drawing.Size(80, 32)
        Me.chkAutoRefresh.TabIndex = 4
        Me.chkAutoRefresh.Text = "Refreshing Players"
        Me.chkAutoRefresh.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.radBF2CC, Me.radGS})
        Me.GroupBox1.Location = New System.Drawing.Point(128, 96)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(168, 40)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Query Method"
        '
        'radBF2CC
        '
        Me.radBF2CC.Checked = True
        Me.radBF2CC.Location = New System.Drawing.Point(8, 16)
        Me.radBF2CC.Name = "radBF2CC"
        Me.radBF2CC.Size = New System.Drawing.Size(96, 16)
        Me.radBF2CC.TabIndex = 0
        Me.radBF2CC.TabStop = True
        Me.radBF2CC.Text = "ModManager"
        '
        'radGS
        '
        Me.radGS.Location = New System.Drawing.Point(112, 16)
        Me.radGS.Name = "radGS"
        Me.radGS.Size = New System.Drawing.Size(48, 16)
        Me.radGS.TabIndex = 0
        Me.radGS.Text = "GS"
        '
        'frmOptions
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(306, 183)
        Me.ControlBox = False
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox1, Me.chkAutoRefresh, Me.btnLogFile, Me.grpBanLength, Me.btnExpertMode, Me.btnClose, Me.btnSaveBans, Me.btnLoadBans})
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Program Options"
        Me.grpBanLength.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
