' Searches the serial ports for a device that sends the line |PMW| ended by a carriage return,
' showing a wait cursor meanwhile. The constructor starts one background thread per port name, and
' each thread opens its port at 250000 baud and reads lines. The first thread to see the header
' stores its port in USB_Port and Main.USB_Port, and the others stop once USB_Port is set. The
' dialog closes when a match is passed to the UI thread, when Timer1 ticks, on Escape or on
' Cancel.
Imports System.IO.Ports
Imports System.Threading

Public Class frm_Connection
    Private USB_Port As SerialPort
    Private MainForm As frm_Main

    Public Sub New(ByRef MainForm As frm_Main)

        Me.InitializeComponent()

        Me.MainForm = MainForm

        Cursor = Cursors.WaitCursor

        For Each Portname As String In My.Computer.Ports.SerialPortNames
            ' Thread.Start passes the name as an Object, and relaxed delegate conversion lets
            ' Autodetect take it as a String; the threads are not tracked after they start.
            Dim t As New Threading.Thread(AddressOf Me.Autodetect)
            t.Start(Portname)
        Next

        ' Timer1 bounds the whole search: its tick closes the dialog whether or not a port was
        ' found.
        Me.Timer1.Start()
        AddKeyDownHandler(Me)
    End Sub

    '-------------------------------------------------------------------------------
    '                       Handles for Keyboardevents
    '-------------------------------------------------------------------------------
    Private Sub AddKeyDownHandler(ByRef Control As Control)
        Dim c As Control
        ' Recursing through every child lets Escape close the dialog whichever control has focus.
        For Each c In Control.Controls
            AddKeyDownHandler(c)
        Next
        AddHandler Control.KeyDown, AddressOf frm_Connection_KeyDown
    End Sub

    Private Sub frm_Connection_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub


    '-------------------------------------------------------------------------------
    '                       Autodetection for Messwagen
    '-------------------------------------------------------------------------------
    Private Sub Autodetect(ByVal Portname As String)
        Dim TestPort As SerialPort

        Try
            If Portname = "" Then
                Exit Sub
            Else
                TestPort = New SerialPort(Portname, 250000, Parity.None, 8, StopBits.One)
            End If

            TestPort.Open()

            ' Counts 1 ms sleeps spent waiting with no data and is never reset when bytes arrive,
            ' so a port gets about two seconds of silent time in total.
            Dim Delaytimer As Integer = 2000
            Dim Receiveaddress As String = ""

            Do
                ' USB_Port is shared by all probing threads; once one thread sets it, the others
                ' leave this wait at their next check.
                While (Delaytimer > 0 AndAlso TestPort.IsOpen = True AndAlso TestPort.BytesToRead = 0 AndAlso Me.USB_Port Is Nothing)
                    Thread.Sleep(1)
                    Delaytimer -= 1
                End While

                If Delaytimer = 0 OrElse TestPort.IsOpen = False OrElse Not Me.USB_Port Is Nothing Then
                    Exit Do
                End If

                ' BytesToRead was nonzero here, so ReadByte returns at once, and each byte becomes
                ' one character of the current line.
                Dim NewChar As String = ChrW(TestPort.ReadByte())
                If NewChar = vbCr Then
                    ' Only a line that is exactly |PMW| matches; a line feed after the previous
                    ' carriage return would stay at the front of the buffer and make the
                    ' comparison fail.
                    If Receiveaddress = "|PMW|" Then
                        Me.USB_Port = TestPort
                        Main.USB_Port = Me.USB_Port
                        Detection_finished()
                        Exit Do
                    End If
                    Receiveaddress = ""
                Else
                    Receiveaddress &= NewChar
                End If
            Loop While TestPort.IsOpen = True
            TestPort.Close()
        Catch ex As Exception
            ' An opened port is closed here too, or no later Open of it would succeed.
            If TestPort IsNot Nothing Then TestPort.Close()
            TestPort = Nothing
        End Try
    End Sub
    '-------------------------------------------------------------------------------

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        _Detection_finished()
    End Sub
    '-------------------------------------------------------------------------------
    '                       Finished Sub
    '-------------------------------------------------------------------------------
    Private Sub Detection_finished()
        ' A header can come before the dialog has its window. Invoke would throw then, and the
        ' trial port would stay open; Timer1 closes the dialog instead.
        If Me.IsHandleCreated Then Me.Invoke(New DDetection_finished(AddressOf _Detection_finished))
    End Sub

    Private Delegate Sub DDetection_finished()

    ''' <summary>
    ''' Runs on the UI thread, reached through Invoke or from the timer tick, so it can change
    ''' Cursor and close the form.
    ''' </summary>
    Private Sub _Detection_finished()
        Me.Timer1.Stop()
        Cursor = Cursors.Default
        Me.Close()
    End Sub
    '-------------------------------------------------------------------------------


    '-------------------------------------------------------------------------------
    '                       Cancel
    '-------------------------------------------------------------------------------


    Private Sub cmd_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Cancel.Click
        Me.Close()
    End Sub
    '-------------------------------------------------------------------------------

End Class
