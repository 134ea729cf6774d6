' Lets the user pick an image file by double-clicking the picture box, keeps the file's raw bytes
' in Kroki, and saves them as the only row of the Antet table once Save is confirmed.
' Double-clicking toggles: with an image shown it clears it, otherwise it opens the file dialog.
' Kroki is the state shared by both handlers, and Save writes whatever it holds, including the
' one-element array left after clearing or cancelling.
Imports System.IO
Imports System.Data.SqlClient
Public Class PrinterRestore
    ''' <summary>
    ''' Raw bytes of the chosen file; ReDim Kroki(0) leaves one zero byte, not an empty array.
    ''' </summary>
    Dim Kroki() As Byte
    Dim DataResmi As System.IO.MemoryStream
    Private Sub PrinterRestore_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PictureBox1.Image = Nothing
        Me.Width = 420
        Me.Height = 540
        PictureBox1.Width = Me.Width - 25
    End Sub
    Private Sub PictureBox1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDoubleClick
        Try
            ' Reading Width throws when no image is loaded, which sends control to the Catch
            ' branch and its file picker.
            Dim Genisligi As String = PictureBox1.Image.Width
            PictureBox1.Image = Nothing
            ToolTip1.SetToolTip(PictureBox1, "Resim Eklemek İçin Çift Tıklayın")
            ReDim Kroki(0)
            Exit Try
        Catch ex As Exception
            OPF.FileName = "" : OPF.InitialDirectory = "C:" : OPF.Filter = "Resim Dosyası(*.BMP;*.JPG;*.GIF)|*.BMP;*.JPG;*.GIF" : OPF.ShowDialog()
            If OPF.FileName <> "" Then
                Dim Resim As New Bitmap(OPF.FileName)
                PictureBox1.ImageLocation = OPF.FileName
                PictureBox1.SizeMode = PictureBoxSizeMode.Normal
                ' Shown at a quarter of the file's size, e.g. 1600x1200 becomes 400x300; Normal
                ' mode does not scale, so only the top-left part shows.
                PictureBox1.Width = Resim.Width / 4
                PictureBox1.Height = Resim.Height / 4
                Resim.Dispose()
                Dim fs As New FileStream(OPF.FileName, FileMode.OpenOrCreate, FileAccess.Read)
                ' Sized to the file length so the single Read below can fill the whole array.
                ReDim Kroki(fs.Length - 1)
                fs.Read(Kroki, 0, fs.Length)
                fs.Close()
                ToolTip1.SetToolTip(PictureBox1, "Resim Kaldirmak İçin Çift Tıklayın")
            Else
                ReDim Kroki(0)
            End If
        End Try
    End Sub
    Private Sub BtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSave.Click
        Dim dialog As DialogResult = MessageBox.Show("BAŞLIK KAYIT EDİLECEK EMİNMİSİNİZ ?", "SORU", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
        If dialog = DialogResult.Yes Then
        Else
            Exit Sub
        End If
        ' Every row is deleted before the insert, so Antet holds one header; a failed delete is
        ' reported but the insert still runs. Both run in one transaction on one connection, so a
        ' failed insert leaves the stored header as it was.
        Dim Delconn As New SqlConnection(Form1.ConnectionStrings)
        Dim command As New SqlCommand("Delete From Antet", Delconn)
        Try
            Delconn.Open()
            command.Transaction = Delconn.BeginTransaction()
            command.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show("DATABASE HATASI !", "HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            command.Dispose()
        End Try
        ' Reuses the still-open connection so the insert joins the delete's transaction; if Open
        ' failed, the insert throws and is reported below.
        Dim Conn As SqlConnection = Delconn
        Dim Com As New SqlCommand("Insert Into Antet(AntetImage) values (@AntetImage)", Conn, command.Transaction)
        With Com.Parameters
            .Add("@AntetImage", SqlDbType.Image).Value = Kroki
        End With
        Try
            Com.ExecuteNonQuery()
            ' The null check skips Commit when no transaction was started.
            Com.Transaction?.Commit()
            MessageBox.Show("BAŞLIK KAYIT EDİLDİ ", "BİLGİ", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("DATABASE HATASI !", "HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Conn.Close()
            SqlConnection.ClearAllPools()
            Conn.Dispose()
            Com.Dispose()
        End Try
    End Sub

End Class
