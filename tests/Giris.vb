''' <summary>
''' Tests login against a server started once for the whole class by the Sunucu fixture, with a
''' database built from the schema script. Each test runs inside Calistir so that Form1 and User are
''' new instances, answers the login dialog, and then reads Form1's controls. Users added with
''' KullaniciEkle stay in that database for the class's later tests, and KullaniciEkle deletes a
''' same-named user before inserting, so adding one again never duplicates it.
''' </summary>
Public Class Giris
    Implements IClassFixture(Of Sunucu)

    <Fact>
    Sub SunucuylaBaslarVeKullanicilariListeler()
        Calistir(Sub()
                     Dim Listelenen As String = Nothing
                     ' Set before Show, since Form1 reads it during Load; the dialog's user list
                     ' is captured before Button1 closes the dialog.
                     Forms.Form1.ConnectionStrings = Sunucu.Baglanti
                     Cevapla(Function() Forms.User, Sub(Pencere)
                                                        Listelenen = String.Join(",", Forms.User.cmbUser.Items.Cast(Of String))
                                                        Forms.User.Button1.PerformClick()
                                                    End Sub)
                     Forms.Form1.Show()
                     Assert.Contains("ADMINISTRATOR", Listelenen.Split(","c))
                     ' Form1's ComboBox13 must list exactly the dialog's users, in the same order.
                     Assert.Equal(Listelenen, String.Join(",", Forms.Form1.ComboBox13.Items.Cast(Of String)))
                     Assert.Equal("SQL BAĞLANTISI KURULDU", Forms.Form1.Label93.Text)
                     Assert.Equal(Color.DarkBlue, Forms.Form1.Label93.BackColor)
                     Assert.False(Forms.Form1.SqlConnectionError)
                 End Sub)
    End Sub

    <Fact>
    Sub YoneticiGirer()
        Calistir(Sub()
                     ' The user is inserted in Once, after Form1 has opened but before OK is
                     ' pressed, so finding it in ComboBox13 shows the list is read again after a
                     ' successful login.
                     Dim Sonuc = Gir("ADMINISTRATOR", "admin", Sub() KullaniciEkle("SONRADAN", "x", False))
                     Dim Ana As Form1 = Forms.Form1
                     Assert.Null(Sonuc.Mesaj)
                     Assert.Equal("ADMINISTRATOR", Ana.Label24.Text)
                     Assert.True(Ana.GroupBox3.Enabled AndAlso Ana.GroupBox5.Enabled AndAlso Ana.Button20.Enabled)
                     Assert.False(Ana.DataGridView5.ReadOnly)
                     Assert.False(Ana.GroupBox4.Enabled)
                     Assert.True(Ana.TabControl1.Visible)
                     Assert.Equal(5, Ana.TabControl1.SelectedIndex)
                     Assert.Contains("SONRADAN", Ana.ComboBox13.Items.Cast(Of String))
                 End Sub)
    End Sub

    <Fact>
    Sub UpperWordBuyukHarfliSifreyiKabulEderVeYoneticiOlmayaniKisitlar()
        ' The stored password is lowercase with UpperWord set, and the login below types it in
        ' capitals.
        KullaniciEkle("KASA", "kasa", True)
        Calistir(Sub()
                     ' Filled in advance, so the empty text asserted below shows that this login
                     ' clears both boxes.
                     Forms.Form1.TextBox56.Text = "a"
                     Forms.Form1.TextBox55.Text = "b"
                     Dim Sonuc = Gir("KASA", "KASA")
                     Dim Ana As Form1 = Forms.Form1
                     Assert.Null(Sonuc.Mesaj)
                     Assert.Equal("KASA", Ana.Label24.Text)
                     Assert.False(Ana.GroupBox3.Enabled OrElse Ana.GroupBox5.Enabled OrElse Ana.Button20.Enabled)
                     Assert.True(Ana.DataGridView5.ReadOnly)
                     Assert.True(Ana.GroupBox4.Enabled)
                     Assert.Equal("", Ana.TextBox56.Text & Ana.TextBox55.Text)
                     Assert.Equal(-1, Ana.ComboBox21.SelectedIndex)
                     Assert.True(Ana.TabControl1.Visible)
                 End Sub)
    End Sub

    <Fact>
    Sub HataliVeBosSifreReddedilir()
        KullaniciEkle("DEPO", "depo", False)
        KullaniciEkle("KASA", "kasa", True)
        ' Each tuple holds the user, the typed password and the expected message; DEPO has
        ' UpperWord off, so capitals fail against its lowercase password, and an empty password
        ' gets its own message.
        For Each Deneme In {("DEPO", "DEPO", "HATALI ŞİFRE"), ("KASA", "yanlis", "HATALI ŞİFRE"), ("KASA", "", "LÜTFEN ŞİFRE GİRİNİZ")}
            Calistir(Sub()
                         Dim Sonuc = Gir(Deneme.Item1, Deneme.Item2)
                         Assert.Equal(Deneme.Item3, Sonuc.Mesaj)
                         ' After a rejection the password box is emptied, no user name is shown
                         ' and the tabs stay hidden.
                         Assert.Equal("", Sonuc.Sifre)
                         Assert.Equal("", Forms.Form1.Label24.Text)
                         Assert.False(Forms.Form1.TabControl1.Visible)
                     End Sub)
        Next
    End Sub

End Class
