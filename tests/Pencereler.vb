Imports System.Data.SqlClient
Imports System.IO

''' <summary>
''' xUnit builds a new instance for each test and disposes it afterwards, so each test gets its own
''' temporary folder, which is then deleted with its contents.
''' </summary>
Public Class Pencereler
    Implements IClassFixture(Of Sunucu), IDisposable

    Private ReadOnly Klasor As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())).FullName

    Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Klasor, True)
    End Sub

    ''' <summary>
    ''' Opens PrinterRestore with Button20, double-clicks its picture once per entry of Dosyalar
    ''' (a file chooses it; Nothing clears the picture), presses Kaydet answering Cevap, and closes
    ''' it. Returns the messages shown.
    ''' </summary>
    Private Function Duzenle(ByVal Dosyalar As String(), ByVal Cevap As String) As List(Of String)
        ' Cevapla is registered before Button20 is clicked, because that click blocks in
        ' ShowDialog and the timer then fires on the dialog's message loop.
        Dim Mesajlar As New List(Of String)
        Cevapla(Function() Forms.PrinterRestore, Sub(Pencere)
                                                     For Each Dosya As String In Dosyalar
                                                         Dim Secim As Timer = DosyaSec(Dosya)
                                                         Olay(Forms.PrinterRestore.PictureBox1, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0))
                                                         ' Disposed after its double-click, so a timer left
                                                         ' unused cannot answer a later file dialog.
                                                         Secim.Dispose()
                                                     Next
                                                     ' Active only around BtnSave, so only the save's
                                                     ' confirmation and result messages are collected.
                                                     Dim Kutular As Timer = MesajlariCevapla(Cevap, AddressOf Mesajlar.Add)
                                                     Forms.PrinterRestore.BtnSave.PerformClick()
                                                     Kutular.Dispose()
                                                     ' Closing ends ShowDialog, so Button20's handler
                                                     ' returns and reloads the header into Form1.
                                                     Pencere.Close()
                                                 End Sub)
        Forms.Form1.Button20.PerformClick()
        Return Mesajlar
    End Function

    Private Function Antetler() As List(Of Byte())
        ' All rows are returned, not just the first, so tests can assert that exactly one header
        ' row exists.
        Dim Liste As New List(Of Byte())
        Using Baglanti As New SqlConnection(Sunucu.Baglanti)
            Baglanti.Open()
            Dim Okuyucu As SqlDataReader = New SqlCommand("Select AntetImage From Antet", Baglanti).ExecuteReader()
            Do While Okuyucu.Read()
                Liste.Add(Okuyucu(0))
            Loop
        End Using
        Return Liste
    End Function

    Private Function ResimYaz() As String
        Dim Dosya As String = Path.Combine(Klasor, "antet.bmp")
        ' A 40 by 8 bitmap, so the size checked after reloading shows the image came back
        ' unscaled.
        Using Resim As New Bitmap(40, 8)
            Resim.Save(Dosya, Imaging.ImageFormat.Bmp)
        End Using
        Return Dosya
    End Function

    <Fact>
    Sub SecilenBaslikKaydedilirGercekBoyuttaAcilirResimsizKayitOnuKorur()
        Dim Resim As String = ResimYaz()
        Calistir(Sub()
                     Gir("ADMINISTRATOR", "admin")
                     Assert.Equal({"BAŞLIK KAYIT EDİLECEK EMİNMİSİNİZ ?", "BAŞLIK KAYIT EDİLDİ "}, Duzenle({Resim}, "Yes"))
                     ' The stored bytes equal the file's bytes, so the file is saved as it is, not
                     ' re-encoded.
                     Assert.Equal({File.ReadAllBytes(Resim)}, Antetler())
                     Dim Goruntu As Image = Forms.Form1.PictureBox1.Image
                     Assert.Equal(New Size(40, 8), Goruntu.Size)
                     Cevapla(Function() Forms.ZoomPicture, Sub(Pencere) Pencere.Close())
                     Olay(Forms.Form1.PictureBox1, "OnDoubleClick", EventArgs.Empty)
                     ' The zoom dialog receives the very Image instance from Form1's box, not a
                     ' copy.
                     Assert.Same(Goruntu, Forms.ZoomPicture.PCstock_picture.Image)
                 End Sub)
        Calistir(Sub()
                     Gir("ADMINISTRATOR", "admin")
                     ' A second session with new forms: saving without choosing a picture reports
                     ' a database error and leaves the earlier row unchanged.
                     Assert.Equal({"BAŞLIK KAYIT EDİLECEK EMİNMİSİNİZ ?", "DATABASE HATASI !"}, Duzenle({}, "Yes"))
                     Assert.Equal({File.ReadAllBytes(Resim)}, Antetler())
                 End Sub)
    End Sub

    <Fact>
    Sub TemizlenenBaslikSifirBaytKaydedilirHayirHicbirSeyKaydetmez()
        Dim Resim As String = ResimYaz()
        Calistir(Sub()
                     Gir("ADMINISTRATOR", "admin")
                     ' Choosing a file and then clearing it saves a single zero byte; those bytes
                     ' are no image, so Form1's box stays empty.
                     Duzenle({Resim, Nothing}, "Yes")
                     Assert.Equal({New Byte() {0}}, Antetler())
                     Assert.Null(Forms.Form1.PictureBox1.Image)
                     ' Answering No shows only the confirmation, and the stored row stays the
                     ' same.
                     Assert.Equal({"BAŞLIK KAYIT EDİLECEK EMİNMİSİNİZ ?"}, Duzenle({Resim}, "No"))
                     Assert.Equal({New Byte() {0}}, Antetler())
                 End Sub)
    End Sub

    ''' <summary>Adds a row to the grid, as typing in its new row does, and double-clicks it; the VoicePlay it opens runs Islem and is closed if Islem leaves it open.</summary>
    Private Sub SesSec(ByVal Islem As Action)
        ' The administrator login makes the grid editable; a read-only grid's double-click opens
        ' no VoicePlay.
        Gir("ADMINISTRATOR", "admin")
        Cevapla(Function() Forms.VoicePlay, Sub(Pencere)
                                                Islem()
                                                ' Button3 closes a dialog that Islem left open, so
                                                ' ShowDialog returns and the test can go on.
                                                If Pencere.Visible Then Forms.VoicePlay.Button3.PerformClick()
                                            End Sub)
        Forms.Form1.DataGridView5.Rows.Add()
        Forms.Form1.DataGridView5.CurrentCell = Forms.Form1.DataGridView5.Rows(0).Cells(0)
        ' Row 0, column 0 passes Form1's RowIndex >= 0 check, so VoicePlay opens.
        Olay(Forms.Form1.DataGridView5, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, 0))
    End Sub

    <Fact>
    Sub SecilenSesSatiraYazilir()
        Dim Ses As String = Path.Combine(Klasor, "a.wav")
        File.WriteAllBytes(Ses, {1, 2, 3, 4, 5})
        Calistir(Sub()
                     SesSec(Sub()
                                DosyaSec(Ses)
                                Forms.VoicePlay.btnFind.PerformClick()
                                Forms.VoicePlay.Button2.PerformClick()
                            End Sub)
                     Dim Satir As DataGridViewRow = Forms.Form1.DataGridView5.Rows(0)
                     ' Cell 1 gets the file name, cell 4 the full path and cell 5 the file's
                     ' bytes.
                     Assert.Equal({"a.wav", Ses}, {Satir.Cells(1).Value, Satir.Cells(4).Value})
                     Assert.Equal(New Byte() {1, 2, 3, 4, 5}, Satir.Cells(5).Value)
                 End Sub)
    End Sub

    <Fact>
    Sub BuyukSesReddedilirSecimsizSecFormuAcikTutar()
        Dim Ses As String = Path.Combine(Klasor, "buyuk.wav")
        ' The inclusive upper bound makes 5,000,001 zero bytes, a size this test expects to be
        ' rejected.
        File.WriteAllBytes(Ses, New Byte(5000000) {})
        Calistir(Sub()
                     Dim Mesajlar As New List(Of String)
                     Dim AcikKaldi As Boolean
                     SesSec(Sub()
                                ' One timer answers both boxes: the size message, then the request
                                ' to choose a file that Button2 shows because nothing was
                                ' accepted.
                                Dim Kutular As Timer = MesajlariCevapla("OK", AddressOf Mesajlar.Add)
                                DosyaSec(Ses)
                                Forms.VoicePlay.btnFind.PerformClick()
                                Forms.VoicePlay.Button2.PerformClick()
                                ' Read inside Islem, before SesSec's Button3 closes the dialog.
                                AcikKaldi = Forms.VoicePlay.Visible
                                Kutular.Dispose()
                            End Sub)
                     Assert.Equal({"SES DOSYASI 5MB' dan KÜÇÜK OLMALI !", "SES DOSYASI SEÇİNİZ !"}, Mesajlar)
                     Assert.True(AcikKaldi)
                     ' The rejected file leaves the row's path cell empty.
                     Assert.Null(Forms.Form1.DataGridView5.Rows(0).Cells(4).Value)
                 End Sub)
    End Sub

End Class
