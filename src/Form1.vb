Imports System.Data.SqlClient

Public Class Form1

    ''' <summary>
    ''' Read from the SOLBETOR entry when the form is built; with no such entry the ?. leaves it
    ''' Nothing. Load reads it only at the first Show, so a value assigned before Show is the one
    ''' used.
    ''' </summary>
    Public ConnectionStrings As String = System.Configuration.ConfigurationManager.ConnectionStrings("SOLBETOR")?.ConnectionString
    Public SqlConnectionError As Boolean = False

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ShowDialog blocks Load until the login dialog closes, so the header loads only after
        ' login.
        User.ShowDialog()
        AntetYukle()
    End Sub

    ' The stored header; what is stored but is no image leaves the box empty.
    Private Sub AntetYukle()
        ' Cleared first, so a failed read leaves the box empty rather than showing the previous
        ' header.
        PictureBox1.Image = Nothing
        Try
            Dim Adaptor As New SqlDataAdapter("Select AntetImage From Antet", ConnectionStrings)
            Dim DtSet As New DataSet
            Adaptor.Fill(DtSet, "Antet")
            ' Only the first row is used; with no row, Rows(0) throws and the empty Catch ends the
            ' load quietly.
            PictureBox1.Image = Image.FromStream(New IO.MemoryStream(CType(DtSet.Tables(0).Rows(0)("AntetImage"), Byte())))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        PrinterRestore.ShowDialog()
        AntetYukle()
    End Sub

    Private Sub PictureBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.DoubleClick
        ZoomPicture.PCstock_picture.Image = PictureBox1.Image
        ZoomPicture.ShowDialog()
    End Sub

    Private Sub DataGridView5_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView5.CellDoubleClick
        If e.RowIndex >= 0 AndAlso Not DataGridView5.ReadOnly Then VoicePlay.ShowDialog()
    End Sub

    Public Sub KullaniciDoldur()
        Try
            Dim Adaptor As New SqlDataAdapter("Select Users From UserCode", ConnectionStrings)
            Dim DtSet As New DataSet
            Adaptor.Fill(DtSet, "UserCode")
            ' Fill runs before Clear, so a failed query keeps the old list, and clearing stops
            ' repeated calls from duplicating users.
            ComboBox13.Items.Clear()
            For a As Integer = 0 To DtSet.Tables(0).Rows.Count - 1
                ComboBox13.Items.Add(DtSet.Tables(0).Rows(a)("Users"))
            Next
        Catch ex As Exception
        End Try
    End Sub
End Class
