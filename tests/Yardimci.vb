Imports System.Data.SqlClient
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The tests' own SQL Server stand-in (stubs/SqlServer) for a test class: on a free port, with a
''' new database, ended after the class's tests.
''' </summary>
Public Class Sunucu
    Implements IDisposable

    Public Shared Baglanti As String
    Private ReadOnly Surec As Process
    Private ReadOnly Veritabani As String

    Sub New()
        Dim Kok As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(Kok, "SOLBETOR.slnx"))
            Kok = Path.GetDirectoryName(Kok)
        Loop
        Dim Dinleyici As New TcpListener(IPAddress.Loopback, 0)
        Dinleyici.Start()
        Dim Port As Integer = CType(Dinleyici.LocalEndpoint, IPEndPoint).Port
        Dinleyici.Stop()
        Veritabani = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".db")
        Dim Bilgi As New ProcessStartInfo("dotnet", String.Format("""{0}"" {1} ""{2}"" ""{3}""", Path.Combine(Kok, "stubs/SqlServer/bin/SqlServer.dll"), Port, Veritabani, Path.Combine(Kok, "src/SOLBETOR.sql"))) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Surec = Process.Start(Bilgi)
        Surec.StandardOutput.ReadLine() ' a line once it listens
        Baglanti = "Data Source=127.0.0.1," & Port & ";Initial Catalog=SOLBETOR;User ID=sa;Password="
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        Surec.Kill()
        File.Delete(Veritabani)
    End Sub

End Class

''' <summary>
''' Runs each test on a thread of its own, so that the forms' default instances are new, and
''' answers the modal dialogs that the forms open on that thread.
''' </summary>
Module Yardimci

    Sub KullaniciEkle(ByVal Ad As String, ByVal Sifre As String, ByVal UpperWord As Boolean)
        Using Baglanti As New SqlConnection(Sunucu.Baglanti)
            Dim Komut As New SqlCommand("Delete From UserCode where Users=@Users; Insert Into UserCode(Users, Password, Aktif, UpperWord) values (@Users, @Password, @Aktif, @UpperWord)", Baglanti)
            Komut.Parameters.AddWithValue("@Users", Ad)
            Komut.Parameters.AddWithValue("@Password", Sifre)
            Komut.Parameters.AddWithValue("@Aktif", True)
            Komut.Parameters.AddWithValue("@UpperWord", UpperWord)
            Baglanti.Open()
            Komut.ExecuteNonQuery()
        End Using
    End Sub

    Sub Calistir(ByVal Govde As Action)
        Dim Hata As Exception = Nothing
        Dim IsParcacigi As New Threading.Thread(Sub()
                                                    Try
                                                        Govde()
                                                    Catch ex As Exception
                                                        Hata = ex
                                                    Finally
                                                        For Each Pencere As Form In Application.OpenForms.Cast(Of Form).ToList()
                                                            Pencere.Dispose()
                                                        Next
                                                    End Try
                                                End Sub)
        IsParcacigi.SetApartmentState(Threading.ApartmentState.STA)
        IsParcacigi.Start()
        IsParcacigi.Join()
        If Hata IsNot Nothing Then Throw New Exception(Hata.Message, Hata)
    End Sub

    ''' <summary>Once a form that Bul finds is shown, Cevap runs on it.</summary>
    Function Cevapla(ByVal Bul As Func(Of Form), ByVal Cevap As Action(Of Form)) As Timer
        Dim Zamanlayici As New Timer With {.Interval = 50}
        AddHandler Zamanlayici.Tick, Sub()
                                         Dim Pencere As Form = Bul()
                                         If Pencere Is Nothing OrElse Not Pencere.Visible Then Exit Sub
                                         Zamanlayici.Stop()
                                         Cevap(Pencere)
                                     End Sub
        Zamanlayici.Start()
        Return Zamanlayici
    End Function

    ''' <summary>
    ''' Until it is disposed, each message box hands its text to Al and is answered with the
    ''' button Dugme, or with its only button.
    ''' </summary>
    Function MesajlariCevapla(ByVal Dugme As String, ByVal Al As Action(Of String)) As Timer
        Dim Zamanlayici As New Timer With {.Interval = 50}
        AddHandler Zamanlayici.Tick, Sub()
                                         Dim Kutu As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm" AndAlso f.Visible AndAlso f.Tag Is Nothing)
                                         If Kutu Is Nothing Then Exit Sub
                                         Kutu.Tag = Dugme
                                         Al(Kutu.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Kutu))
                                         Dim Dugmeler = Kutu.Controls.OfType(Of Button)
                                         Call If(Dugmeler.FirstOrDefault(Function(b) b.Text = Dugme), Dugmeler.Single()).PerformClick()
                                     End Sub
        Zamanlayici.Start()
        Return Zamanlayici
    End Function

    ''' <summary>The next file dialog chooses Dosya.</summary>
    Function DosyaSec(ByVal Dosya As String) As Timer
        Return Cevapla(Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType().Name = "DialogForm"),
                       Sub(Pencere)
                           Pencere.Controls.OfType(Of ComboBox).First(Function(c) c.Text = "").Text = Dosya
                           Pencere.Controls.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                       End Sub)
    End Function

    ''' <summary>Raises a control's event as the user's mouse does, through its On... method.</summary>
    Sub Olay(ByVal Kontrol As Control, ByVal Yontem As String, ByVal Args As EventArgs)
        Kontrol.GetType().GetMethod(Yontem, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Kontrol, {Args})
    End Sub

    ''' <summary>
    ''' Opens Form1 on the stand-in and answers its login dialog with Kullanici and Sifre (Once runs
    ''' just before OK is pressed); returns the message box's text, if one came, and the password
    ''' field as the login left it. The dialog is then closed, as its Button1 does.
    ''' </summary>
    Function Gir(ByVal Kullanici As String, ByVal Sifre As String, Optional ByVal Once As Action = Nothing) As (Mesaj As String, Sifre As String)
        Dim Sonuc As (Mesaj As String, Sifre As String) = (Nothing, Nothing)
        Forms.Form1.ConnectionStrings = Sunucu.Baglanti
        Cevapla(Function() Forms.User, Sub()
                                           Dim Giris As User = Forms.User
                                           Giris.cmbUser.SelectedItem = Kullanici
                                           Giris.txtPassword.Text = Sifre
                                           Once?.Invoke()
                                           Dim Kutu As Timer = MesajlariCevapla("OK", Sub(m) Sonuc.Mesaj = m)
                                           Giris.btnok.PerformClick()
                                           Kutu.Dispose()
                                           Sonuc.Sifre = Giris.txtPassword.Text
                                           Giris.Button1.PerformClick()
                                       End Sub)
        Forms.Form1.Show()
        Return Sonuc
    End Function

End Module
