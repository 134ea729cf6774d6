' Stand-in for SQL Server, which cannot be had here. It is no SQL Server: a small TDS 7.4 endpoint
' on 127.0.0.1 that answers what the program's System.Data.SqlClient sends (prelogin without
' encryption, login, SQL batches, sp_executesql calls and transactions) and runs every statement,
' with its parameters by name, on SQLite (Microsoft.Data.Sqlite) in a database file; each client
' connection has its own, so that what a transaction leaves open is rolled back when it closes.
' Usage: SqlServer [port, 1433] [database file, SOLBETOR.db] [schema script, run when the file is new]
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports Microsoft.Data.Sqlite

Module SqlServer

    <ThreadStatic> Private Veritabani As SqliteConnection
    Private Kaynak As String
    ' Collation: LCID 0x041F (Turkish), sort id 0.
    Private ReadOnly Harmanlama As Byte() = {&H1F, &H4, 0, 0, 0}

    Sub Main(ByVal Args As String())
        Dim Port As Integer = If(Args.Length > 0, CInt(Args(0)), 1433)
        Dim Dosya As String = If(Args.Length > 1, Args(1), "SOLBETOR.db")
        Dim Yeni As Boolean = Not File.Exists(Dosya)
        Kaynak = "Data Source=" & Dosya & ";Pooling=False"
        If Yeni AndAlso Args.Length > 2 Then
            Using Baglanti As New SqliteConnection(Kaynak), Komut As SqliteCommand = Baglanti.CreateCommand()
                Baglanti.Open()
                Komut.CommandText = File.ReadAllText(Args(2))
                Komut.ExecuteNonQuery()
            End Using
        End If
        Dim Dinleyici As New TcpListener(IPAddress.Loopback, Port)
        Dinleyici.Start()
        Console.WriteLine("SqlServer stand-in on 127.0.0.1:" & Port & ", database " & Dosya)
        Do
            Dim Istemci As TcpClient = Dinleyici.AcceptTcpClient()
            Dim IsParcacigi As New Threading.Thread(Sub() Hizmet(Istemci)) With {.IsBackground = True}
            IsParcacigi.Start()
        Loop
    End Sub

    Private Sub Hizmet(ByVal Istemci As TcpClient)
        Veritabani = New SqliteConnection(Kaynak)
        Veritabani.Open()
        Using Istemci
            Dim Akis As NetworkStream = Istemci.GetStream()
            Try
                Do
                    Dim Tur As Byte
                    Dim Icerik As Byte() = PaketOku(Akis, Tur)
                    If Icerik Is Nothing Then Exit Do
                    Dim Yanit As New MemoryStream
                    Dim Y As New BinaryWriter(Yanit)
                    Select Case Tur
                        Case &H12 ' PRELOGIN: only ENCRYPTION, 0x02 (not supported), so no TLS follows
                            Y.Write(New Byte() {1, 0, 6, 0, 1, &HFF, 2})
                        Case &H10 ' LOGIN7
                            Y.Write(New Byte() {&HE3, 8, 0, 7, 5}) : Y.Write(Harmanlama) : Y.Write(CByte(0))
                            Dim Ad As Byte() = Encoding.Unicode.GetBytes("SqlServer")
                            Y.Write(CByte(&HAD)) : Y.Write(CShort(10 + Ad.Length))
                            Y.Write(New Byte() {1, &H74, 0, 0, 4, Ad.Length \ 2}) : Y.Write(Ad) : Y.Write(New Byte() {1, 0, 0, 0})
                            Bitti(Y, 0, 0)
                        Case &H1 ' SQL batch: ALL_HEADERS, then the text
                            Dim Bas As Integer = BitConverter.ToInt32(Icerik, 0)
                            Calistir(Encoding.Unicode.GetString(Icerik, Bas, Icerik.Length - Bas), New List(Of SqliteParameter), Y)
                        Case &H3
                            Rpc(New BinaryReader(New MemoryStream(Icerik)), Y)
                        Case &HE ' transaction manager: ALL_HEADERS, then 5 begins, 7 commits, 8 rolls back
                            Dim Istek As Integer = BitConverter.ToInt16(Icerik, BitConverter.ToInt32(Icerik, 0))
                            Dim Tanim As Byte() = {8, 1, 0, 0, 0, 0, 0, 0, 0} ' the transaction's descriptor
                            Y.Write(CByte(&HE3)) : Y.Write(CShort(11)) : Y.Write(CByte(If(Istek = 5, 8, Istek + 2)))
                            If Istek = 5 Then Y.Write(Tanim) : Y.Write(CByte(0)) Else Y.Write(CByte(0)) : Y.Write(Tanim)
                            Calistir(If(Istek = 5, "BEGIN", If(Istek = 7, "COMMIT", "ROLLBACK")), New List(Of SqliteParameter), Y)
                    End Select
                    PaketYaz(Akis, Yanit.ToArray())
                Loop
            Catch ex As IOException
            End Try
        End Using
        Veritabani.Dispose()
    End Sub

    Private Function PaketOku(ByVal Akis As Stream, ByRef Tur As Byte) As Byte()
        Dim Icerik As New MemoryStream
        Dim Baslik(7) As Byte
        Do
            If Akis.Read(Baslik, 0, 1) = 0 Then Return Nothing
            Akis.ReadExactly(Baslik, 1, 7)
            Tur = Baslik(0)
            Dim Govde(Baslik(2) * 256 + Baslik(3) - 9) As Byte
            Akis.ReadExactly(Govde, 0, Govde.Length)
            Icerik.Write(Govde, 0, Govde.Length)
        Loop Until (Baslik(1) And 1) = 1
        Return Icerik.ToArray()
    End Function

    Private Sub PaketYaz(ByVal Akis As Stream, ByVal Veri As Byte())
        Dim Konum As Integer = 0
        Dim No As Integer = 1
        Do
            Dim Uz As Integer = Math.Min(4088, Veri.Length - Konum)
            Dim Son As Boolean = Konum + Uz = Veri.Length
            Akis.Write(New Byte() {4, If(Son, 1, 0), (Uz + 8) >> 8, (Uz + 8) And &HFF, 0, 0, No And &HFF, 0}, 0, 8)
            Akis.Write(Veri, Konum, Uz)
            Konum += Uz : No += 1
        Loop Until Konum = Veri.Length
    End Sub

    ' sp_executesql: @stmt, @params, then the statement's parameters.
    Private Sub Rpc(ByVal O As BinaryReader, ByVal Y As BinaryWriter)
        O.ReadBytes(O.ReadInt32() - 4 + 6) ' ALL_HEADERS, 0xFFFF, proc id, option flags
        Dim Metin As String = Nothing
        Dim Parametreler As New List(Of SqliteParameter)
        Dim Sira As Integer = 0
        Do While O.BaseStream.Position < O.BaseStream.Length
            Dim Ad As String = Encoding.Unicode.GetString(O.ReadBytes(O.ReadByte() * 2))
            Dim Durum As Byte = O.ReadByte() ' 0x02: the default value, which a statement's parameter does not have
            Dim Deger As Object = DegerOku(O)
            If Sira = 0 Then
                Metin = Deger
            ElseIf Sira > 1 AndAlso (Durum And 2) = 0 Then
                Parametreler.Add(New SqliteParameter(Ad, If(Deger, DBNull.Value)))
            End If
            Sira += 1
        Loop
        Calistir(Metin, Parametreler, Y)
    End Sub

    Private Function DegerOku(ByVal O As BinaryReader) As Object
        Select Case O.ReadByte()
            Case &HE7 ' NVARCHAR: max length, collation, then 2-byte length, or PLP chunks for max length 0xFFFF
                Dim EnCok As Integer = O.ReadUInt16() : O.ReadBytes(5)
                If EnCok <> &HFFFF Then
                    Dim Uz As Integer = O.ReadUInt16()
                    Return If(Uz = &HFFFF, Nothing, Encoding.Unicode.GetString(O.ReadBytes(Uz)))
                End If
                If O.ReadInt64() = -1 Then Return Nothing
                Dim Parcalar As New MemoryStream
                Dim Parca As Integer = O.ReadInt32()
                Do While Parca > 0
                    Parcalar.Write(O.ReadBytes(Parca))
                    Parca = O.ReadInt32()
                Loop
                Return Encoding.Unicode.GetString(Parcalar.ToArray())
            Case &H63 ' NTEXT: max length, collation, 4-byte length
                O.ReadBytes(9)
                Dim Uz As Integer = O.ReadInt32()
                Return If(Uz = -1, Nothing, Encoding.Unicode.GetString(O.ReadBytes(Uz)))
            Case &H22 ' IMAGE: max length, 4-byte length
                O.ReadInt32()
                Dim Uz As Integer = O.ReadInt32()
                Return If(Uz = -1, Nothing, O.ReadBytes(Uz))
            Case Else ' BITN 0x68, INTN 0x26: max length, 1-byte length
                O.ReadByte()
                Select Case O.ReadByte()
                    Case 0 : Return Nothing
                    Case 1 : Return O.ReadByte()
                    Case 2 : Return O.ReadInt16()
                    Case 4 : Return O.ReadInt32()
                    Case Else : Return O.ReadInt64()
                End Select
        End Select
    End Function

    ' Runs the statements and writes their results; a failure is sent as a SQL error instead.
    Private Sub Calistir(ByVal Metin As String, ByVal Parametreler As List(Of SqliteParameter), ByVal Y As BinaryWriter)
        Try
            Using Komut As SqliteCommand = Veritabani.CreateCommand()
                Komut.CommandText = Metin
                Komut.Parameters.AddRange(Parametreler)
                Using R As SqliteDataReader = Komut.ExecuteReader()
                    Do
                        If R.FieldCount > 0 Then Bitti(Y, &H11, Satirlar(R, Y))
                    Loop While R.NextResult()
                    Bitti(Y, If(R.RecordsAffected < 0, 0, &H10), Math.Max(R.RecordsAffected, 0))
                End Using
            End Using
        Catch ex As Exception
            Y.Flush() : Y.BaseStream.SetLength(0)
            Dim Sunucu As String = "SqlServer"
            Y.Write(CByte(&HAA)) : Y.Write(CShort(4 + 1 + 1 + 2 + ex.Message.Length * 2 + 1 + Sunucu.Length * 2 + 1 + 4))
            Y.Write(50000) : Y.Write(CByte(1)) : Y.Write(CByte(16))
            Y.Write(CShort(ex.Message.Length)) : Y.Write(Encoding.Unicode.GetBytes(ex.Message))
            KisaMetin(Y, Sunucu) : KisaMetin(Y, "") : Y.Write(1)
            Bitti(Y, 2, 0)
        End Try
    End Sub

    ' COLMETADATA and a ROW per row; the column type comes from the declared type.
    Private Function Satirlar(ByVal R As SqliteDataReader, ByVal Y As BinaryWriter) As Long
        Dim Tipler(R.FieldCount - 1) As Byte
        Y.Write(CByte(&H81)) : Y.Write(CShort(R.FieldCount))
        For i As Integer = 0 To R.FieldCount - 1
            Dim Ad As String = R.GetDataTypeName(i).ToLowerInvariant()
            If Ad.StartsWith("bit") Then
                Tipler(i) = &H68
            ElseIf Ad.Contains("image") OrElse Ad.Contains("binary") OrElse Ad = "blob" Then
                Tipler(i) = &H22
            ElseIf Ad.Contains("int") Then
                Tipler(i) = &H26
            Else
                Tipler(i) = &HE7
            End If
            Y.Write(0) : Y.Write(CShort(1)) : Y.Write(Tipler(i)) ' user type, flags (nullable), type
            Select Case Tipler(i)
                Case &H68 : Y.Write(CByte(1))
                Case &H26 : Y.Write(CByte(8))
                Case &H22 : Y.Write(Integer.MaxValue) : Y.Write(CByte(0)) ' max length, no table name parts
                Case Else : Y.Write(CShort(8000)) : Y.Write(Harmanlama)
            End Select
            KisaMetin(Y, R.GetName(i))
        Next
        Dim Sayi As Long = 0
        Do While R.Read()
            Y.Write(CByte(&HD1))
            For i As Integer = 0 To R.FieldCount - 1
                Dim Bos As Boolean = R.IsDBNull(i)
                Select Case Tipler(i)
                    Case &H68 : If Bos Then Y.Write(CByte(0)) Else Y.Write(CByte(1)) : Y.Write(R.GetInt64(i) <> 0)
                    Case &H26 : If Bos Then Y.Write(CByte(0)) Else Y.Write(CByte(8)) : Y.Write(R.GetInt64(i))
                    Case &H22 ' text pointer, timestamp, 4-byte length, data; NULL is a single 0x00
                        If Bos Then
                            Y.Write(CByte(0))
                        Else
                            Dim Veri As Byte() = R.GetFieldValue(Of Byte())(i)
                            Y.Write(CByte(16)) : Y.Write(New Byte(23) {}) : Y.Write(Veri.Length) : Y.Write(Veri)
                        End If
                    Case Else
                        If Bos Then
                            Y.Write(CShort(-1))
                        Else
                            Dim Veri As Byte() = Encoding.Unicode.GetBytes(R.GetString(i))
                            Y.Write(CShort(Veri.Length)) : Y.Write(Veri)
                        End If
                End Select
            Next
            Sayi += 1
        Loop
        Return Sayi
    End Function

    Private Sub KisaMetin(ByVal Y As BinaryWriter, ByVal Metin As String)
        Y.Write(CByte(Metin.Length)) : Y.Write(Encoding.Unicode.GetBytes(Metin))
    End Sub

    Private Sub Bitti(ByVal Y As BinaryWriter, ByVal Durum As Short, ByVal Sayi As Long)
        Y.Write(CByte(&HFD)) : Y.Write(Durum) : Y.Write(CShort(0)) : Y.Write(Sayi)
    End Sub

End Module
