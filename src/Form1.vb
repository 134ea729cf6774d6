Imports System.Data.SqlClient

Public Class Form1

    Public ConnectionStrings As String = System.Configuration.ConfigurationManager.ConnectionStrings("SOLBETOR")?.ConnectionString
    Public SqlConnectionError As Boolean = False

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        User.ShowDialog()
    End Sub

    Public Sub KullaniciDoldur()
        Try
            Dim Adaptor As New SqlDataAdapter("Select Users From UserCode", ConnectionStrings)
            Dim DtSet As New DataSet
            Adaptor.Fill(DtSet, "UserCode")
            ComboBox13.Items.Clear()
            For a As Integer = 0 To DtSet.Tables(0).Rows.Count - 1
                ComboBox13.Items.Add(DtSet.Tables(0).Rows(a)("Users"))
            Next
        Catch ex As Exception
        End Try
    End Sub
End Class
