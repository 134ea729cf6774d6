Imports System.Data.SqlClient

Public Class Form1

    Public ConnectionStrings As String = System.Configuration.ConfigurationManager.ConnectionStrings("SOLBETOR")?.ConnectionString
    Public SqlConnectionError As Boolean = False

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        User.ShowDialog()
    End Sub

    Public Sub KullaniciDoldur()
    End Sub
End Class
