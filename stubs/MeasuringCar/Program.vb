' Stand-in for the measuring car, written from the tool's own serial code (not the car's firmware).
' It opens the car's end of the pty pair that stubs/measuring-car.sh makes, speaks the tool's
' protocol, keeps its settings in memory while it runs, and writes an uploaded main firmware image
' to the file named on its command line.
' Usage: mono MeasuringCar.exe PTY IMAGEFILE
Imports System.Collections.Generic
Imports System.IO
Imports System.Text
Imports System.Threading

Module Program
    ' Factory settings: the car starts with these, and <WBE0000FF> brings them back.
    Private ApSsid, ApPassword, StationSsid, StationPassword As String
    Private WiFiFlag, DccAddress, LocoAddress, AutoAddress, ShownPage As Integer
    ' Per display page: the layout, then six value types.
    Private Pages(15, 6) As Integer

    Private Const BootloaderLines As String = "BOOT:12|LOCK:3F|FUSE:D9E2FF|D_FW:1.02|M_FW:1.10"
    Private ImagePath As String
    Private Output As FileStream
    Private InBootloader As Boolean
    Private UpdatePages As New SortedDictionary(Of Integer, Byte())
    ' The page whose 528 hex characters come next, or -1.
    Private PageNumber As Integer = -1
    Private Received As New StringBuilder

    Sub Main(args() As String)
        ImagePath = args(1)
        FactoryReset()
        Output = New FileStream(args(0), FileMode.Open, FileAccess.Write, FileShare.ReadWrite)
        Dim Input As New FileStream(args(0), FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
        Dim Header As New Thread(AddressOf SendHeader) With {.IsBackground = True}
        Header.Start()
        Try
            Do
                Take(Input.ReadByte())
            Loop
        Catch ex As IOException
            ' The pty pair is gone: socat has stopped.
        End Try
    End Sub

    Private Sub FactoryReset()
        ApSsid = "MW-Car"
        ApPassword = "12345678"
        StationSsid = ""
        StationPassword = ""
        WiFiFlag = 6
        DccAddress = 1000
        LocoAddress = 3
        AutoAddress = 1
        ShownPage = 0
        Array.Clear(Pages, 0, Pages.Length)
        ' Page 0 shows the speed in km/h (H0) with the distance in m below it.
        Pages(0, 0) = 2
        Pages(0, 1) = 5
        Pages(0, 2) = 8
    End Sub

    Private Sub SendHeader()
        Do
            Thread.Sleep(500)
            SyncLock Output
                If Not InBootloader Then Send("|PMW|")
            End SyncLock
        Loop
    End Sub

    Private Sub Send(Line As String)
        SyncLock Output
            Dim Data(Line.Length) As Byte
            For i As Integer = 0 To Line.Length - 1
                Data(i) = CByte(AscW(Line(i)))
            Next
            Data(Line.Length) = 13
            Output.Write(Data, 0, Data.Length)
            Output.Flush()
        End SyncLock
    End Sub

    Private Sub Take(b As Integer)
        If b < 0 Then Throw New IOException()
        If PageNumber >= 0 Then
            Received.Append(ChrW(b))
            If Received.Length = 528 Then StorePage()
            Return
        End If
        If b = &H1B Then
            SyncLock Output
                If Not InBootloader Then UpdatePages.Clear()
                InBootloader = True
                For Each Line As String In BootloaderLines.Split("|"c)
                    Send(Line)
                Next
            End SyncLock
            Return
        End If
        ' Bytes outside a <...> frame are dropped.
        If Received.Length = 0 AndAlso b <> AscW("<") Then Return
        Received.Append(ChrW(b))
        Dim Frame As String = Received.ToString()
        ' The Wi-Fi texts may hold any byte, so <WW is taken by its length: four texts of 32
        ' characters, the 2-digit flag and ">".
        If Frame.StartsWith("<WW") Then
            If Frame.Length < 134 Then Return
        ElseIf b <> AscW(">") Then
            Return
        End If
        Received.Clear()
        Try
            Command(Frame.Substring(1, Frame.Length - 2))
        Catch ex As Exception
            Send("ERR")
        End Try
    End Sub

    Private Sub StorePage()
        Dim Page(263) As Byte
        Dim Hex As String = Received.ToString()
        Received.Clear()
        Try
            For i As Integer = 0 To 263
                Page(i) = Convert.ToByte(Hex.Substring(2 * i, 2), 16)
            Next
            UpdatePages(PageNumber) = Page
            Send("OK")
        Catch ex As FormatException
            Send("ERR")
        End Try
        PageNumber = -1
    End Sub

    Private Sub Command(Cmd As String)
        If InBootloader Then
            If Cmd.StartsWith("WPD") AndAlso Cmd.Length = 7 Then
                PageNumber = Convert.ToInt32(Cmd.Substring(3), 16)
                Send("OK")
            ElseIf Cmd = "WBE0000FF" Then
                FactoryReset()
                Send("OK")
            ElseIf Cmd = "WC0080" Then
                Send("OK")
                If UpdatePages.Count > 0 Then
                    Send("M_UPD")
                    Using Image As New FileStream(ImagePath, FileMode.Create)
                        For Each Page As Byte() In UpdatePages.Values
                            Image.Write(Page, 0, Page.Length)
                        Next
                    End Using
                    UpdatePages.Clear()
                    Send("OK")
                End If
                Send("S_APP")
                SyncLock Output
                    InBootloader = False
                    Send("|PMW|")
                End SyncLock
            End If
            Return
        End If

        Select Case Left(Cmd, 2)
            Case "RW"
                Send("W" & Pad(ApSsid) & Pad(ApPassword) & WiFiFlag.ToString("X2") & Pad(StationSsid) & Pad(StationPassword))
            Case "WW"
                ' Here the flag comes after the four texts.
                ApSsid = Text(Cmd.Substring(2, 32))
                ApPassword = Text(Cmd.Substring(34, 32))
                StationSsid = Text(Cmd.Substring(66, 32))
                StationPassword = Text(Cmd.Substring(98, 32))
                WiFiFlag = Convert.ToInt32(Cmd.Substring(130, 2), 16)
            Case "RA"
                Send("A" & DccAddress.ToString("X4") & LocoAddress.ToString("X4") & AutoAddress.ToString("X2"))
            Case "WA"
                DccAddress = Convert.ToInt32(Cmd.Substring(2, 4), 16)
                LocoAddress = Convert.ToInt32(Cmd.Substring(6, 4), 16)
                AutoAddress = Convert.ToInt32(Cmd.Substring(10, 2), 16)
            Case "RD"
                ' Pages past 15 answer as empty pages.
                Dim Number As Integer = Convert.ToInt32(Cmd.Substring(2, 2), 16)
                Dim Line As String = "D" & Number.ToString("X2")
                For i As Integer = 0 To 6
                    Line &= If(Number < 16, Pages(Number, i), 0).ToString("X2")
                Next
                Send(Line)
            Case "WD"
                Dim Number As Integer = Convert.ToInt32(Cmd.Substring(2, 2), 16)
                For i As Integer = 0 To 6
                    Pages(Number, i) = Convert.ToInt32(Cmd.Substring(4 + 2 * i, 2), 16)
                Next
            Case "WP"
                ShownPage = Convert.ToInt32(Cmd.Substring(2, 2), 16)
        End Select
    End Sub

    ' A text ends at its first 0xFF or 0x00.
    Private Function Text(Field As String) As String
        Dim i As Integer = Field.IndexOfAny(New Char() {ChrW(255), ChrW(0)})
        Return If(i < 0, Field, Field.Substring(0, i))
    End Function

    Private Function Pad(Value As String) As String
        Return Left(Value, 32).PadRight(32, ChrW(255))
    End Function
End Module
