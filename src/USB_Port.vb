' Wraps a caller-supplied serial port and turns its incoming bytes into text lines. Connect opens
' the port and starts a background thread that reads one byte at a time, raising ReceivePacket for
' each carriage-return-terminated line. Disconnect sets a shared Abort flag, closes the port and
' aborts the receive thread if it is still running. Either the receive thread or the disconnect
' helper raises Disconnected. Send and SendByte write straight to the port, and only while it is
' open.
Imports System.IO.Ports
Imports System.Threading

Public Class USB_Port
    Dim SerialPort As System.IO.Ports.SerialPort
    Dim Thread As Thread
    Dim Abort As Boolean = False

    Public Sub New(ByRef USB_Port As SerialPort)

        If SerialPort IsNot Nothing Then
            If SerialPort.IsOpen Then
                SerialPort.Close()
            End If
        End If
        Try
            ' The port is only stored here, not opened; Connect opens it.
            SerialPort = USB_Port
        Catch ex As Exception

        End Try

    End Sub

    Public Function Connect() As Boolean
        Try
            If SerialPort IsNot Nothing Then
                If (Not SerialPort.IsOpen) Then
                    SerialPort.Open()
                    If SerialPort.IsOpen Then
                        ' A Disconnect before this one left Abort set, which would end the new
                        ' receive thread at once.
                        Abort = False
                        Thread = New Thread(AddressOf Receive)
                        Thread.Start()
                        Return True
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
        Return False
    End Function

    ''' <summary>
    ''' Blocks the caller, polling every millisecond, until Disconnect_Task finishes. WaitTime gives
    ''' the receive loop that many milliseconds to see Abort and exit by itself before the port is
    ''' closed.
    ''' </summary>
    Public Sub Disconnect(Optional WaitTime As Integer = 0)
        Dim T As New Thread(AddressOf Disconnect_Task)
        T.Start(WaitTime)

        While (T.IsAlive)
            Thread.Sleep(1)
        End While
    End Sub

    Private Sub Disconnect_Task(WaitTime As Integer)
        On Error Resume Next

        Abort = True
        Thread.Sleep(WaitTime)

        If SerialPort IsNot Nothing Then
            If SerialPort.IsOpen Then
                SerialPort.Close()
                Thread.Sleep(100)
            End If
        End If

        ' A receive thread still alive after the wait and close is aborted. Its catch block cannot
        ' swallow ThreadAbortException, so its own Disconnected line is skipped and the event is
        ' raised here instead.
        If Thread IsNot Nothing AndAlso Thread.IsAlive Then
            Thread.Abort()
            RaiseEvent Disconnected()
        End If
    End Sub

    ''' <summary>
    ''' When no port is assigned, the function result keeps its default, so this reports False.
    ''' </summary>
    Public ReadOnly Property isOpen() As Boolean
        Get
            If SerialPort IsNot Nothing Then
                isOpen = SerialPort.IsOpen
            End If
        End Get
    End Property

    Public Sub Send(Data As String)
        Debug.Print(Data)

        If isOpen Then
            ' Encoding.Default follows the system's code page, so characters outside it are not
            ' sent as typed.
            Dim Bytes() As Byte = System.Text.Encoding.Default.GetBytes(Data)
            SerialPort.Write(Bytes, 0, Bytes.Length)
        End If
    End Sub


    Public Sub SendByte(Data As Byte)

        If isOpen Then
            Dim t(0) As Byte
            t(0) = Data
            SerialPort.Write(t, 0, 1)
        End If
    End Sub


    Private Sub Receive()
        Dim Packet As String = ""
        Dim Data As Integer


        Try
            Do

                ' Polls every millisecond instead of blocking in ReadByte, so a set Abort or a
                ' closed port is noticed even when no data arrives.
                While (Not Abort) AndAlso (SerialPort.IsOpen) AndAlso (SerialPort.BytesToRead = 0)
                    Thread.Sleep(1)
                End While

                If Abort OrElse (Not SerialPort.IsOpen) Then
                    Exit Do
                End If

                Data = SerialPort.ReadByte

                ' Only carriage return ends a packet; a line feed is kept as a character. For
                ' example, bytes 41 42 0D raise ReceivePacket("AB").
                Select Case Data
                    Case &HD
                        Try
                            RaiseEvent ReceivePacket(Packet)
                        Catch ex As Exception

                        End Try
                        Packet = ""

                    ' Byte 255 and every other byte become the character with the same code, so
                    ' 0–255 map one-to-one onto U+0000–U+00FF.
                    Case &HFF
                        Packet &= "ÿ"

                    Case Else
                        Packet &= ChrW(Data)

                End Select

            Loop While (SerialPort.IsOpen)

        Catch ex As ThreadAbortException

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Try
            If SerialPort IsNot Nothing Then
                If SerialPort.IsOpen Then
                    SerialPort.Close()
                End If
            End If
        Catch ex As Exception
            ' If closing fails, the reference is dropped so isOpen reports False afterwards.
            SerialPort = Nothing


        End Try
        Debug.Print("Disconnect")
        RaiseEvent Disconnected()
    End Sub

    Public Event Disconnected()
    Public Event ReceivePacket(ByVal Line As String)
End Class
