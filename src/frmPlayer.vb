''' <summary>
''' Shows a player list in a grid, and keeps one shared, lazily created form instance reachable
''' through GlobalForm. When the form loads, it builds an empty in-memory table of eight columns and
''' binds the grid to a view of that table. The Close button simply closes the form.
''' </summary>
Public Class frmPlayer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region " Global Frm Management"

    Private Shared m_GlobalForm As frmPlayer

    Public Shared Property GlobalForm() As frmPlayer
        Get
            ' A closed form is disposed, so the getter makes a fresh instance rather than return
            ' one that can no longer be shown.
            If m_GlobalForm Is Nothing OrElse m_GlobalForm.IsDisposed Then
                m_GlobalForm = New frmPlayer
            End If
            Return m_GlobalForm
        End Get
        Set(ByVal Value As frmPlayer)
            m_GlobalForm = Value
        End Set
    End Property

#End Region

#Region " Player List Sub / Func "
    Private PlayerDT As New DataTable

    Private Sub InitTables()

        ' Clear removes rows but not columns, so this relies on running only once per form; adding
        ' a column name that already exists throws.
        PlayerDT.Clear()

        PlayerDT.Columns.Add(New DataColumn("IDCol", GetType(System.Int32)))
        PlayerDT.Columns.Add(New DataColumn("PlayerNameCol", GetType(System.String)))
        PlayerDT.Columns.Add(New DataColumn("ScoreCol", GetType(System.Int32)))
        PlayerDT.Columns.Add(New DataColumn("KillsCol", GetType(System.Int32)))
        PlayerDT.Columns.Add(New DataColumn("DeathsCol", GetType(System.Int32)))
        PlayerDT.Columns.Add(New DataColumn("PingCol", GetType(System.Int32)))
        PlayerDT.Columns.Add(New DataColumn("IPCol", GetType(System.String)))
        PlayerDT.Columns.Add(New DataColumn("HashCol", GetType(System.String)))

        ' The grid is bound to a view over the table, so rows added to PlayerDT later appear in
        ' the grid.
        Dim myDataView As DataView = New DataView(PlayerDT)

        dPlayergrid.DataSource = myDataView

    End Sub

#End Region

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmPlayer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call InitTables()
    End Sub
End Class
