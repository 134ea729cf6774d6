' Lets the user pick a .wav or .mp3 file, previews it in a Windows Media Player control, and on
' confirmation writes the file's path, name and bytes into the current row of Form1's
' DataGridView5. Sesurl carries the chosen path from the pick handler to the confirm handler. It
' is cleared on load and at each pick, and set only when the file passes the 5,000,000-byte limit.
' The player is created in code and added to the form at load.
Imports System.IO
Imports System


Public Class VoicePlay
    Public Sesurl As String = "" 'ses dosyaları için listview sourcetext kolonudaki her bir datanın ses dosyasının yerini belirtir.
    Private player As New AxWMPLib.AxWindowsMediaPlayer
    Public FormDeger As Integer 


    Private Sub VoicePlay_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Controls.Add(Me.player) 'player ı forma ekleyelim
        Me.player.Top = 10
        Me.player.Left = 10
        Me.player.Show()
        Sesurl = ""
    End Sub

    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click


        ' Clearing first means a cancelled or oversized pick leaves Sesurl empty, so Button2
        ' refuses to save.
        Sesurl = ""
        opd.InitialDirectory = Application.StartupPath & "\SampleVoice"
        opd.Filter = "Ses Dosyaları(*.wav*.mp3*)|*.wav;*.mp3;"

        opd.RestoreDirectory = False
        opd.FileName = ""

        opd.ShowDialog()

        Dim fstr As System.IO.FileStream
        Dim m As Byte()


        If opd.FileName <> "" Then

            fstr = New FileStream(opd.FileName, FileMode.OpenOrCreate, FileAccess.Read)
            m = New Byte(fstr.Length) {}
            fstr.Read(m, 0, fstr.Length)

            ' The limit is in bytes: a 6,000,000-byte file is rejected and nothing plays.
            If fstr.Length > 5000000 Then 'boyut sınırlaması
                MessageBox.Show("SES DOSYASI 5MB' dan KÜÇÜK OLMALI !", "HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Else
                player.URL = opd.FileName
                Sesurl = opd.FileName
                player.Ctlcontrols.play()
            End If
            fstr.Close()
        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        player.Ctlcontrols.stop()
        Me.Close()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' Each tick sets the player back to 350 by 350.
        Me.player.Width = 350
        Me.player.Height = 350
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click


        If Sesurl <> "" Then


            ' CurrentRow must exist. Cells(4) gets the full path and Cells(5) the file bytes.
            Form1.DataGridView5.CurrentRow.Cells(4).Value = Sesurl

            ' For example, "C:\Sounds\a.wav" and "/tmp/a.wav" give "a.wav".
            Dim Sesarr As String() = Sesurl.Split("\"c, "/"c)
            Form1.DataGridView5.CurrentRow.Cells(1).Value = Sesarr(Sesarr.Length - 1) ' ses için listview sourcetext kolonu dolduruluyor

            Dim fstr As System.IO.FileStream
            Dim m As Byte()

            fstr = New FileStream(Sesurl, FileMode.OpenOrCreate, FileAccess.Read)
            ' The buffer is exactly Length bytes long, so a 1,000-byte file fills indexes 0 to
            ' 999.
            m = New Byte(fstr.Length - 1) {}
            fstr.Read(m, 0, fstr.Length)
            fstr.Close()
            Form1.DataGridView5.CurrentRow.Cells(5).Value = m

        Else
            MessageBox.Show("SES DOSYASI SEÇİNİZ !", "HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub


        End If

        ' Playback is stopped before the form closes.
        player.Ctlcontrols.stop()
        Me.Close()

    End Sub

End Class
