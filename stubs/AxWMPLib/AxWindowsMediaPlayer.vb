' Stand-in for Windows Media Player's ActiveX control, which cannot be had here: a plain label
' that plays no sound. It keeps the URL it is given and shows which file plays or that it stopped.
Public Class AxWindowsMediaPlayer
    Inherits System.Windows.Forms.Label

    Public URL As String
    Public ReadOnly Ctlcontrols As New Kontroller(Me)

    Public Class Kontroller
        Private ReadOnly Oynatici As AxWindowsMediaPlayer

        Public Sub New(ByVal Oynatici As AxWindowsMediaPlayer)
            Me.Oynatici = Oynatici
        End Sub

        Public Sub play()
            Oynatici.Text = "Çalıyor: " & Oynatici.URL
        End Sub

        Public Sub [stop]()
            Oynatici.Text = "Durduruldu"
        End Sub
    End Class
End Class
