<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDetailedPlayerInfo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDetailedPlayerInfo))
        Me.txtHash = New System.Windows.Forms.TextBox
        Me.lblPlayerName = New System.Windows.Forms.Label
        Me.lblScore = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblKills = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblTks = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblDeaths = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.lblSuicides = New System.Windows.Forms.Label
        Me.lblPlayerClass = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.lblPlayerVehicle = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.lblPing = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.lblDamageAssists = New System.Windows.Forms.Label
        Me.lblPassengerAssists = New System.Windows.Forms.Label
        Me.lblTargetAssists = New System.Windows.Forms.Label
        Me.lblRevives = New System.Windows.Forms.Label
        Me.lblTeamDamage = New System.Windows.Forms.Label
        Me.lblTeamVehDmg = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.lblFlagsCapped = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.lblFlagsDefended = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.lblFlagAssists = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.lblFlagsNeutralised = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.lblNeutraliseAssists = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.txtProfileID = New System.Windows.Forms.TextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.txtIPaddress = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.btnClose = New System.Windows.Forms.Button
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtHash
        '
        Me.txtHash.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtHash.Location = New System.Drawing.Point(4, 88)
        Me.txtHash.Name = "txtHash"
        Me.txtHash.Size = New System.Drawing.Size(252, 21)
        Me.txtHash.TabIndex = 3
        Me.txtHash.Text = "Unknown"
        Me.txtHash.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPlayerName
        '
        Me.lblPlayerName.BackColor = System.Drawing.Color.Navy
        Me.lblPlayerName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPlayerName.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlayerName.ForeColor = System.Drawing.Color.White
        Me.lblPlayerName.Location = New System.Drawing.Point(12, 9)
        Me.lblPlayerName.Name = "lblPlayerName"
        Me.lblPlayerName.Size = New System.Drawing.Size(314, 38)
        Me.lblPlayerName.TabIndex = 2
        Me.lblPlayerName.Text = "(ID: 00) Playername"
        Me.lblPlayerName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblScore
        '
        Me.lblScore.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblScore.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScore.Location = New System.Drawing.Point(14, 78)
        Me.lblScore.Name = "lblScore"
        Me.lblScore.Size = New System.Drawing.Size(36, 28)
        Me.lblScore.TabIndex = 2
        Me.lblScore.Text = "0"
        Me.lblScore.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Score"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(67, 59)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Kills"
        '
        'lblKills
        '
        Me.lblKills.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblKills.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKills.Location = New System.Drawing.Point(64, 78)
        Me.lblKills.Name = "lblKills"
        Me.lblKills.Size = New System.Drawing.Size(36, 28)
        Me.lblKills.TabIndex = 2
        Me.lblKills.Text = "0"
        Me.lblKills.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(117, 59)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "TK's"
        '
        'lblTks
        '
        Me.lblTks.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTks.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTks.Location = New System.Drawing.Point(114, 78)
        Me.lblTks.Name = "lblTks"
        Me.lblTks.Size = New System.Drawing.Size(36, 28)
        Me.lblTks.TabIndex = 2
        Me.lblTks.Text = "0"
        Me.lblTks.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(165, 59)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(47, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Deaths"
        '
        'lblDeaths
        '
        Me.lblDeaths.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDeaths.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeaths.Location = New System.Drawing.Point(170, 78)
        Me.lblDeaths.Name = "lblDeaths"
        Me.lblDeaths.Size = New System.Drawing.Size(36, 28)
        Me.lblDeaths.TabIndex = 2
        Me.lblDeaths.Text = "0"
        Me.lblDeaths.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(272, 59)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(54, 13)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Suicides"
        '
        'lblSuicides
        '
        Me.lblSuicides.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSuicides.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSuicides.Location = New System.Drawing.Point(281, 78)
        Me.lblSuicides.Name = "lblSuicides"
        Me.lblSuicides.Size = New System.Drawing.Size(36, 28)
        Me.lblSuicides.TabIndex = 2
        Me.lblSuicides.Text = "0"
        Me.lblSuicides.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPlayerClass
        '
        Me.lblPlayerClass.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPlayerClass.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlayerClass.Location = New System.Drawing.Point(11, 135)
        Me.lblPlayerClass.Name = "lblPlayerClass"
        Me.lblPlayerClass.Size = New System.Drawing.Size(315, 28)
        Me.lblPlayerClass.TabIndex = 2
        Me.lblPlayerClass.Text = "Unknown"
        Me.lblPlayerClass.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(8, 116)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(84, 13)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "Players Class"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(7, 174)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(94, 13)
        Me.Label16.TabIndex = 2
        Me.Label16.Text = "Players Vehicle"
        '
        'lblPlayerVehicle
        '
        Me.lblPlayerVehicle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPlayerVehicle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlayerVehicle.Location = New System.Drawing.Point(10, 193)
        Me.lblPlayerVehicle.Name = "lblPlayerVehicle"
        Me.lblPlayerVehicle.Size = New System.Drawing.Size(316, 28)
        Me.lblPlayerVehicle.TabIndex = 2
        Me.lblPlayerVehicle.Text = "Unknown"
        Me.lblPlayerVehicle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(275, 69)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(31, 13)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "Ping"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPing
        '
        Me.lblPing.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPing.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPing.Location = New System.Drawing.Point(272, 86)
        Me.lblPing.Name = "lblPing"
        Me.lblPing.Size = New System.Drawing.Size(36, 23)
        Me.lblPing.TabIndex = 2
        Me.lblPing.Text = "0"
        Me.lblPing.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(4, 17)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(55, 26)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "Damage" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Assists"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(61, 17)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(66, 26)
        Me.Label21.TabIndex = 2
        Me.Label21.Text = "Passenger" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Assists"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(135, 17)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(46, 26)
        Me.Label22.TabIndex = 2
        Me.Label22.Text = "Target" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Assists"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(213, 59)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(52, 13)
        Me.Label23.TabIndex = 2
        Me.Label23.Text = "Revives"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(253, 17)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(60, 26)
        Me.Label24.TabIndex = 2
        Me.Label24.Text = "Team" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Veh Dmg"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(200, 17)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(55, 26)
        Me.Label25.TabIndex = 2
        Me.Label25.Text = "Team" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Damage"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDamageAssists
        '
        Me.lblDamageAssists.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDamageAssists.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDamageAssists.Location = New System.Drawing.Point(13, 49)
        Me.lblDamageAssists.Name = "lblDamageAssists"
        Me.lblDamageAssists.Size = New System.Drawing.Size(36, 28)
        Me.lblDamageAssists.TabIndex = 2
        Me.lblDamageAssists.Text = "0"
        Me.lblDamageAssists.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPassengerAssists
        '
        Me.lblPassengerAssists.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPassengerAssists.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPassengerAssists.Location = New System.Drawing.Point(76, 49)
        Me.lblPassengerAssists.Name = "lblPassengerAssists"
        Me.lblPassengerAssists.Size = New System.Drawing.Size(36, 28)
        Me.lblPassengerAssists.TabIndex = 2
        Me.lblPassengerAssists.Text = "0"
        Me.lblPassengerAssists.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTargetAssists
        '
        Me.lblTargetAssists.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTargetAssists.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTargetAssists.Location = New System.Drawing.Point(140, 49)
        Me.lblTargetAssists.Name = "lblTargetAssists"
        Me.lblTargetAssists.Size = New System.Drawing.Size(36, 28)
        Me.lblTargetAssists.TabIndex = 2
        Me.lblTargetAssists.Text = "0"
        Me.lblTargetAssists.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRevives
        '
        Me.lblRevives.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblRevives.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRevives.Location = New System.Drawing.Point(222, 78)
        Me.lblRevives.Name = "lblRevives"
        Me.lblRevives.Size = New System.Drawing.Size(36, 28)
        Me.lblRevives.TabIndex = 2
        Me.lblRevives.Text = "0"
        Me.lblRevives.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTeamDamage
        '
        Me.lblTeamDamage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTeamDamage.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTeamDamage.Location = New System.Drawing.Point(209, 49)
        Me.lblTeamDamage.Name = "lblTeamDamage"
        Me.lblTeamDamage.Size = New System.Drawing.Size(36, 28)
        Me.lblTeamDamage.TabIndex = 2
        Me.lblTeamDamage.Text = "0"
        Me.lblTeamDamage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTeamVehDmg
        '
        Me.lblTeamVehDmg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTeamVehDmg.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTeamVehDmg.Location = New System.Drawing.Point(267, 49)
        Me.lblTeamVehDmg.Name = "lblTeamVehDmg"
        Me.lblTeamVehDmg.Size = New System.Drawing.Size(36, 28)
        Me.lblTeamVehDmg.TabIndex = 2
        Me.lblTeamVehDmg.Text = "0"
        Me.lblTeamVehDmg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(6, 17)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(51, 26)
        Me.Label32.TabIndex = 2
        Me.Label32.Text = "Flags" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Capped"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFlagsCapped
        '
        Me.lblFlagsCapped.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFlagsCapped.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFlagsCapped.Location = New System.Drawing.Point(13, 49)
        Me.lblFlagsCapped.Name = "lblFlagsCapped"
        Me.lblFlagsCapped.Size = New System.Drawing.Size(36, 28)
        Me.lblFlagsCapped.TabIndex = 2
        Me.lblFlagsCapped.Text = "0"
        Me.lblFlagsCapped.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(63, 17)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(62, 26)
        Me.Label34.TabIndex = 2
        Me.Label34.Text = "Flags" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Defended"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFlagsDefended
        '
        Me.lblFlagsDefended.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFlagsDefended.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFlagsDefended.Location = New System.Drawing.Point(76, 49)
        Me.lblFlagsDefended.Name = "lblFlagsDefended"
        Me.lblFlagsDefended.Size = New System.Drawing.Size(36, 28)
        Me.lblFlagsDefended.TabIndex = 2
        Me.lblFlagsDefended.Text = "0"
        Me.lblFlagsDefended.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(261, 17)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(46, 26)
        Me.Label36.TabIndex = 2
        Me.Label36.Text = "Flag" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Assists"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFlagAssists
        '
        Me.lblFlagAssists.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFlagAssists.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFlagAssists.Location = New System.Drawing.Point(266, 49)
        Me.lblFlagAssists.Name = "lblFlagAssists"
        Me.lblFlagAssists.Size = New System.Drawing.Size(36, 28)
        Me.lblFlagAssists.TabIndex = 2
        Me.lblFlagAssists.Text = "0"
        Me.lblFlagAssists.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(121, 17)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(75, 26)
        Me.Label38.TabIndex = 2
        Me.Label38.Text = "Flags" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " Neutralised"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFlagsNeutralised
        '
        Me.lblFlagsNeutralised.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFlagsNeutralised.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFlagsNeutralised.Location = New System.Drawing.Point(140, 49)
        Me.lblFlagsNeutralised.Name = "lblFlagsNeutralised"
        Me.lblFlagsNeutralised.Size = New System.Drawing.Size(36, 28)
        Me.lblFlagsNeutralised.TabIndex = 2
        Me.lblFlagsNeutralised.Text = "0"
        Me.lblFlagsNeutralised.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(187, 17)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(68, 26)
        Me.Label40.TabIndex = 2
        Me.Label40.Text = " Neutralise" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Assists"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNeutraliseAssists
        '
        Me.lblNeutraliseAssists.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNeutraliseAssists.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNeutraliseAssists.Location = New System.Drawing.Point(206, 49)
        Me.lblNeutraliseAssists.Name = "lblNeutraliseAssists"
        Me.lblNeutraliseAssists.Size = New System.Drawing.Size(36, 28)
        Me.lblNeutraliseAssists.TabIndex = 2
        Me.lblNeutraliseAssists.Text = "0"
        Me.lblNeutraliseAssists.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(6, 69)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(118, 13)
        Me.Label42.TabIndex = 2
        Me.Label42.Text = "CD Key GUID Hash"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(164, 17)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(59, 13)
        Me.Label43.TabIndex = 2
        Me.Label43.Text = "Profile Id"
        '
        'txtProfileID
        '
        Me.txtProfileID.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtProfileID.Location = New System.Drawing.Point(167, 36)
        Me.txtProfileID.Name = "txtProfileID"
        Me.txtProfileID.Size = New System.Drawing.Size(141, 21)
        Me.txtProfileID.TabIndex = 3
        Me.txtProfileID.Text = "000000000000000"
        Me.txtProfileID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(6, 17)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(73, 13)
        Me.Label44.TabIndex = 2
        Me.Label44.Text = "I.P Address"
        '
        'txtIPaddress
        '
        Me.txtIPaddress.BackColor = System.Drawing.SystemColors.Control
        Me.txtIPaddress.Location = New System.Drawing.Point(4, 36)
        Me.txtIPaddress.Name = "txtIPaddress"
        Me.txtIPaddress.Size = New System.Drawing.Size(150, 21)
        Me.txtIPaddress.TabIndex = 3
        Me.txtIPaddress.Tag = ""
        Me.txtIPaddress.Text = "000.000.000.000:0000"
        Me.txtIPaddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtHash)
        Me.GroupBox2.Controls.Add(Me.txtProfileID)
        Me.GroupBox2.Controls.Add(Me.txtIPaddress)
        Me.GroupBox2.Controls.Add(Me.Label44)
        Me.GroupBox2.Controls.Add(Me.Label43)
        Me.GroupBox2.Controls.Add(Me.lblPing)
        Me.GroupBox2.Controls.Add(Me.Label42)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 418)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(317, 119)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Connection Details"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Controls.Add(Me.lblDamageAssists)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.lblPassengerAssists)
        Me.GroupBox4.Controls.Add(Me.Label22)
        Me.GroupBox4.Controls.Add(Me.lblTargetAssists)
        Me.GroupBox4.Controls.Add(Me.lblNeutraliseAssists)
        Me.GroupBox4.Controls.Add(Me.lblFlagAssists)
        Me.GroupBox4.Controls.Add(Me.Label40)
        Me.GroupBox4.Controls.Add(Me.Label36)
        Me.GroupBox4.Location = New System.Drawing.Point(10, 321)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(316, 91)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Assists"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label32)
        Me.GroupBox5.Controls.Add(Me.lblFlagsCapped)
        Me.GroupBox5.Controls.Add(Me.lblTeamVehDmg)
        Me.GroupBox5.Controls.Add(Me.Label34)
        Me.GroupBox5.Controls.Add(Me.lblFlagsDefended)
        Me.GroupBox5.Controls.Add(Me.lblTeamDamage)
        Me.GroupBox5.Controls.Add(Me.Label38)
        Me.GroupBox5.Controls.Add(Me.lblFlagsNeutralised)
        Me.GroupBox5.Controls.Add(Me.Label25)
        Me.GroupBox5.Controls.Add(Me.Label24)
        Me.GroupBox5.Location = New System.Drawing.Point(10, 224)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(316, 91)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Teamwork"
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnClose.Location = New System.Drawing.Point(9, 543)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(317, 36)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmDetailedPlayerInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(337, 587)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.lblPlayerVehicle)
        Me.Controls.Add(Me.lblPlayerClass)
        Me.Controls.Add(Me.lblSuicides)
        Me.Controls.Add(Me.lblRevives)
        Me.Controls.Add(Me.lblDeaths)
        Me.Controls.Add(Me.lblTks)
        Me.Controls.Add(Me.lblKills)
        Me.Controls.Add(Me.lblScore)
        Me.Controls.Add(Me.lblPlayerName)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox5)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDetailedPlayerInfo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Detailed Player Information"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtHash As System.Windows.Forms.TextBox
    Friend WithEvents lblPlayerName As System.Windows.Forms.Label
    Friend WithEvents lblScore As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblKills As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblTks As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblDeaths As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblSuicides As System.Windows.Forms.Label
    Friend WithEvents lblPlayerClass As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblPlayerVehicle As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblPing As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents lblDamageAssists As System.Windows.Forms.Label
    Friend WithEvents lblPassengerAssists As System.Windows.Forms.Label
    Friend WithEvents lblTargetAssists As System.Windows.Forms.Label
    Friend WithEvents lblRevives As System.Windows.Forms.Label
    Friend WithEvents lblTeamDamage As System.Windows.Forms.Label
    Friend WithEvents lblTeamVehDmg As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents lblFlagsCapped As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents lblFlagsDefended As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents lblFlagAssists As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents lblFlagsNeutralised As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents lblNeutraliseAssists As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txtProfileID As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents txtIPaddress As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
