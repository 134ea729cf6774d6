''' <summary>
''' Checks that showing Form1 first opens the login dialog, titled Şifre with its user list and
''' password box visible, and that once the dialog is closed with Button1 and the database cannot be
''' reached, Form1 hides its tabs, shows the no-connection label and sets SqlConnectionError.
''' </summary>
Public Class Baslangic

    <Fact>
    Sub Form1AcilirkenGirisPenceresiniAcar()
        Calistir(Sub()
                     Dim Gorulen As String = Nothing
                     Cevapla(Function() Forms.User, Sub(Giris)
                                                                  Gorulen = Giris.Text & "|" & Forms.User.cmbUser.Visible & "|" & Forms.User.txtPassword.Visible
                                                                  CType(Giris, User).Button1.PerformClick()
                                                              End Sub)
                     ' Nothing is expected to answer on port 1, and the one-second timeout makes
                     ' the failure quick; it is assigned before Show because Form1 reads it during
                     ' Load.
                     Forms.Form1.ConnectionStrings = "Data Source=127.0.0.1,1;Connect Timeout=1"
                     Forms.Form1.Show()
                     Assert.Equal("Şifre|True|True", Gorulen)
                     Assert.False(Forms.Form1.TabControl1.Visible)
                     Assert.Equal("SQL BAĞLANTISI YOK", Forms.Form1.Label93.Text)
                     Assert.True(Forms.Form1.SqlConnectionError)
                 End Sub)
    End Sub

End Class
