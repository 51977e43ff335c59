Partial Public Class frmChat
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtChat As System.Windows.Forms.TextBox
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents txtChatSend As System.Windows.Forms.TextBox
    Friend WithEvents tmrChatUpdate As System.Windows.Forms.Timer
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnChatSend As System.Windows.Forms.Button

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmChat))
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.txtChatSend = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnChatSend = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.tmrChatUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.txtChat = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'btnRefresh
        '
        Me.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnRefresh.Location = New System.Drawing.Point(8, 8)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(88, 24)
        Me.btnRefresh.TabIndex = 3
        Me.btnRefresh.Text = "Refresh"
        '
        'txtChatSend
        '
        Me.txtChatSend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtChatSend.Location = New System.Drawing.Point(8, 408)
        Me.txtChatSend.Name = "txtChatSend"
        Me.txtChatSend.Size = New System.Drawing.Size(464, 21)
        Me.txtChatSend.TabIndex = 4
        Me.txtChatSend.Text = ""
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Location = New System.Drawing.Point(8, 8)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 24)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Kick Player"
        '
        'btnChatSend
        '
        Me.btnChatSend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnChatSend.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnChatSend.Location = New System.Drawing.Point(480, 408)
        Me.btnChatSend.Name = "btnChatSend"
        Me.btnChatSend.Size = New System.Drawing.Size(80, 20)
        Me.btnChatSend.TabIndex = 3
        Me.btnChatSend.Text = "Say All"
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnClose.Location = New System.Drawing.Point(472, 8)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(88, 24)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "Close"
        '
        'tmrChatUpdate
        '
        Me.tmrChatUpdate.Interval = 10000
        '
        'txtChat
        '
        Me.txtChat.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtChat.Location = New System.Drawing.Point(8, 40)
        Me.txtChat.Multiline = True
        Me.txtChat.Name = "txtChat"
        Me.txtChat.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtChat.Size = New System.Drawing.Size(552, 360)
        Me.txtChat.TabIndex = 6
        Me.txtChat.Text = ""
        '
        'frmChat
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(568, 437)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtChat, Me.txtChatSend, Me.btnRefresh, Me.Button1, Me.btnChatSend, Me.btnClose})
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmChat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Battlefield 2 Remote Server Manager: In Game Chat Window"
        Me.ResumeLayout(False)

    End Sub

End Class
