Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Forms Designer generated code "

#End Region

End Class
