''' <summary>
''' Resets the selection colours of frmMain's AlliedGrid and AxisGrid to white backgrounds with blue
''' or crimson text, then closes this form.
''' </summary>
Public Class frmDetailedPlayerInfo

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        With frmMain
            .AlliedGrid.SelectionBackColor = Color.White
            .AlliedGrid.SelectionForeColor = Color.MediumBlue
            .AxisGrid.SelectionBackColor = Color.White
            .AxisGrid.SelectionForeColor = Color.Crimson
        End With
        Me.Close()
    End Sub

End Class
