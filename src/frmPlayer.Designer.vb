Partial Class frmPlayer
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ScoreCol As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents PlayerNameCol As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents KillsCol As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents IDCol As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DeathsCol As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents PingCol As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DetailPlayerList As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents IPCol As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents HashCol As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents dPlayergrid As System.Windows.Forms.DataGrid
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblPlayerName As System.Windows.Forms.Label
    Friend WithEvents lblScore As System.Windows.Forms.Label
    Friend WithEvents lblSkill As System.Windows.Forms.Label
    Friend WithEvents lblDeaths As System.Windows.Forms.Label
    Friend WithEvents lblIP As System.Windows.Forms.TextBox
    Friend WithEvents lblPing As System.Windows.Forms.Label
    Friend WithEvents lblHash As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblPlayerName = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblScore = New System.Windows.Forms.Label
        Me.lblSkill = New System.Windows.Forms.Label
        Me.lblDeaths = New System.Windows.Forms.Label
        Me.lblPing = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.lblHash = New System.Windows.Forms.TextBox
        Me.lblIP = New System.Windows.Forms.TextBox
        Me.dPlayergrid = New System.Windows.Forms.DataGrid
        Me.DetailPlayerList = New System.Windows.Forms.DataGridTableStyle
        Me.IDCol = New System.Windows.Forms.DataGridTextBoxColumn
        Me.PlayerNameCol = New System.Windows.Forms.DataGridTextBoxColumn
        Me.ScoreCol = New System.Windows.Forms.DataGridTextBoxColumn
        Me.KillsCol = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DeathsCol = New System.Windows.Forms.DataGridTextBoxColumn
        Me.PingCol = New System.Windows.Forms.DataGridTextBoxColumn
        Me.IPCol = New System.Windows.Forms.DataGridTextBoxColumn
        Me.HashCol = New System.Windows.Forms.DataGridTextBoxColumn
        CType(Me.dPlayergrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblPlayerName
        '
        Me.lblPlayerName.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblPlayerName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPlayerName.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlayerName.ForeColor = System.Drawing.Color.White
        Me.lblPlayerName.Location = New System.Drawing.Point(8, 8)
        Me.lblPlayerName.Name = "lblPlayerName"
        Me.lblPlayerName.Size = New System.Drawing.Size(304, 48)
        Me.lblPlayerName.TabIndex = 0
        Me.lblPlayerName.Text = "Player Name"
        Me.lblPlayerName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnClose.Location = New System.Drawing.Point(120, 240)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(72, 24)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "Close"
        '
        'lblScore
        '
        Me.lblScore.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblScore.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScore.ForeColor = System.Drawing.Color.Black
        Me.lblScore.Location = New System.Drawing.Point(8, 80)
        Me.lblScore.Name = "lblScore"
        Me.lblScore.Size = New System.Drawing.Size(64, 32)
        Me.lblScore.TabIndex = 0
        Me.lblScore.Text = "0"
        Me.lblScore.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSkill
        '
        Me.lblSkill.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSkill.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSkill.ForeColor = System.Drawing.Color.Black
        Me.lblSkill.Location = New System.Drawing.Point(88, 80)
        Me.lblSkill.Name = "lblSkill"
        Me.lblSkill.Size = New System.Drawing.Size(64, 32)
        Me.lblSkill.TabIndex = 0
        Me.lblSkill.Text = "0"
        Me.lblSkill.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDeaths
        '
        Me.lblDeaths.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDeaths.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeaths.ForeColor = System.Drawing.Color.Black
        Me.lblDeaths.Location = New System.Drawing.Point(168, 80)
        Me.lblDeaths.Name = "lblDeaths"
        Me.lblDeaths.Size = New System.Drawing.Size(64, 32)
        Me.lblDeaths.TabIndex = 0
        Me.lblDeaths.Text = "0"
        Me.lblDeaths.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPing
        '
        Me.lblPing.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPing.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPing.ForeColor = System.Drawing.Color.Black
        Me.lblPing.Location = New System.Drawing.Point(248, 80)
        Me.lblPing.Name = "lblPing"
        Me.lblPing.Size = New System.Drawing.Size(64, 32)
        Me.lblPing.TabIndex = 0
        Me.lblPing.Text = "0"
        Me.lblPing.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(8, 56)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 24)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Score"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(88, 56)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 24)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Skill"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(168, 56)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 24)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Deaths"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(248, 56)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(64, 24)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Ping"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(8, 120)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(304, 24)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "CD Key Hash"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(72, 176)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(176, 24)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "I.P Address"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHash
        '
        Me.lblHash.BackColor = System.Drawing.SystemColors.Control
        Me.lblHash.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHash.Location = New System.Drawing.Point(8, 144)
        Me.lblHash.Name = "lblHash"
        Me.lblHash.ReadOnly = True
        Me.lblHash.Size = New System.Drawing.Size(304, 23)
        Me.lblHash.TabIndex = 2
        Me.lblHash.Text = "CD Key Hash"
        Me.lblHash.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblIP
        '
        Me.lblIP.BackColor = System.Drawing.SystemColors.Control
        Me.lblIP.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIP.Location = New System.Drawing.Point(56, 200)
        Me.lblIP.Name = "lblIP"
        Me.lblIP.ReadOnly = True
        Me.lblIP.Size = New System.Drawing.Size(200, 23)
        Me.lblIP.TabIndex = 3
        Me.lblIP.Text = "I.P Address"
        Me.lblIP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'dPlayergrid
        '
        Me.dPlayergrid.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.dPlayergrid.CaptionVisible = False
        Me.dPlayergrid.DataMember = ""
        Me.dPlayergrid.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dPlayergrid.Location = New System.Drawing.Point(264, 184)
        Me.dPlayergrid.Name = "dPlayergrid"
        Me.dPlayergrid.Size = New System.Drawing.Size(80, 56)
        Me.dPlayergrid.TabIndex = 4
        Me.dPlayergrid.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.DetailPlayerList})
        Me.dPlayergrid.Visible = False
        '
        'DetailPlayerList
        '
        Me.DetailPlayerList.DataGrid = Me.dPlayergrid
        Me.DetailPlayerList.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.IDCol, Me.PlayerNameCol, Me.ScoreCol, Me.KillsCol, Me.DeathsCol, Me.PingCol, Me.IPCol, Me.HashCol})
        Me.DetailPlayerList.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.DetailPlayerList.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DetailPlayerList.MappingName = ""
        Me.DetailPlayerList.RowHeadersVisible = False
        '
        'IDCol
        '
        Me.IDCol.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.IDCol.Format = ""
        Me.IDCol.FormatInfo = Nothing
        Me.IDCol.HeaderText = "ID"
        Me.IDCol.MappingName = "IDCol"
        Me.IDCol.Width = 30
        '
        'PlayerNameCol
        '
        Me.PlayerNameCol.Format = ""
        Me.PlayerNameCol.FormatInfo = Nothing
        Me.PlayerNameCol.HeaderText = "Player Name"
        Me.PlayerNameCol.MappingName = "PlayerNameCol"
        Me.PlayerNameCol.Width = 160
        '
        'ScoreCol
        '
        Me.ScoreCol.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.ScoreCol.Format = ""
        Me.ScoreCol.FormatInfo = Nothing
        Me.ScoreCol.HeaderText = "Score"
        Me.ScoreCol.MappingName = "ScoreCol"
        Me.ScoreCol.Width = 60
        '
        'KillsCol
        '
        Me.KillsCol.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.KillsCol.Format = ""
        Me.KillsCol.FormatInfo = Nothing
        Me.KillsCol.HeaderText = "Kills"
        Me.KillsCol.MappingName = "KillsCol"
        Me.KillsCol.Width = 60
        '
        'DeathsCol
        '
        Me.DeathsCol.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.DeathsCol.Format = ""
        Me.DeathsCol.FormatInfo = Nothing
        Me.DeathsCol.HeaderText = "Deaths"
        Me.DeathsCol.MappingName = "DeathsCol"
        Me.DeathsCol.Width = 60
        '
        'PingCol
        '
        Me.PingCol.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.PingCol.Format = ""
        Me.PingCol.FormatInfo = Nothing
        Me.PingCol.HeaderText = "Ping"
        Me.PingCol.MappingName = "PingCol"
        Me.PingCol.Width = 60
        '
        'IPCol
        '
        Me.IPCol.Format = ""
        Me.IPCol.FormatInfo = Nothing
        Me.IPCol.HeaderText = "I.P Address"
        Me.IPCol.MappingName = "IPCol"
        Me.IPCol.Width = 120
        '
        'HashCol
        '
        Me.HashCol.Format = ""
        Me.HashCol.FormatInfo = Nothing
        Me.HashCol.HeaderText = "CD Key Hash Code"
        Me.HashCol.MappingName = "HashCol"
        Me.HashCol.Width = 180
        '
        'frmPlayer
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(322, 271)
        Me.ControlBox = False
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.dPlayergrid, Me.lblIP, Me.lblHash, Me.btnClose, Me.lblPlayerName, Me.lblScore, Me.lblSkill, Me.lblDeaths, Me.lblPing, Me.Label8, Me.Label9, Me.Label10, Me.Label11, Me.Label12, Me.Label13})
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPlayer"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Player Infomation"
        Me.TopMost = True
        CType(Me.dPlayergrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
