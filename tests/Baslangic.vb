Public Class Baslangic

    <Fact>
    Sub Form1AcilirkenGirisPenceresiniAcar()
        Calistir(Sub()
                     Dim Gorulen As String = Nothing
                     Cevapla(Function() MyProject.Forms.User, Sub(Giris)
                                                                  Gorulen = Giris.Text & "|" & MyProject.Forms.User.cmbUser.Visible & "|" & MyProject.Forms.User.txtPassword.Visible
                                                                  CType(Giris, User).Button1.PerformClick()
                                                              End Sub)
                     MyProject.Forms.Form1.ConnectionStrings = "Data Source=127.0.0.1,1;Connect Timeout=1"
                     MyProject.Forms.Form1.Show()
                     Assert.Equal("Şifre|True|True", Gorulen)
                     Assert.False(MyProject.Forms.Form1.TabControl1.Visible)
                     Assert.Equal("SQL BAĞLANTISI YOK", MyProject.Forms.Form1.Label93.Text)
                     Assert.True(MyProject.Forms.Form1.SqlConnectionError)
                 End Sub)
    End Sub

End Class
