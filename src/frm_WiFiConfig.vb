' This form reads a Wi-Fi configuration record from a device through the port wrapper, shows it in
' editable fields, and writes the edited values back. The constructor sends "<RW>", and a timer
' resends that request until a "W" reply arrives. Replies are parsed on the UI thread. Records use
' 32-character text fields padded with ChrW(255), plus a two-hex-digit flag byte: the low nibble
' is the AP channel, 0x80 is auto-channel and 0x40 is station enable. Saving sends the fields and
' flag prefixed with "<WW" and closes the form, and closing stops the timer and disconnects the
' port.
Option Explicit On

Imports System.IO.Ports

Public Class frm_WiFiConfig
    Private Delegate Sub DPort_ReceivePacket(ByVal Line As String)

    ''' <summary>
    ''' This wrapper is built from the passed serial port, and its ReceivePacket event is handled
    ''' below.
    ''' </summary>
    Private WithEvents Port As USB_Port

    ''' <summary>
    ''' This becomes True once a "W" reply has filled the form, which stops the timer's re-requests.
    ''' </summary>
    Private isActive As Boolean = False

    Public Sub New(ByRef USB_Port As SerialPort)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        Port = New USB_Port(USB_Port)
        Port.Connect()
        Port.Send("<RW>")
        isActive = False
        Timer1.Start()

        AddKeyDownHandler(Me)

    End Sub

    ''' <summary>
    ''' Hooking every nested control lets Escape close the form whichever control has focus.
    ''' </summary>
    Private Sub AddKeyDownHandler(ByRef Control As Control)

        For Each ctrl As Control In Control.Controls
            AddKeyDownHandler(ctrl)
        Next

        AddHandler Control.KeyDown, AddressOf frm_WiFiConfig_KeyDown

    End Sub

    Private Sub frm_WiFiConfig_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The event may be raised off the UI thread, so the line is marshalled with Invoke. Packets
    ''' that arrive before the handle exists are dropped, and the timer's resend covers that case.
    ''' </summary>
    Public Sub Port_ReceivePacket(ByVal Line As String) Handles Port.ReceivePacket
        If Me.IsHandleCreated Then
            Invoke(New DPort_ReceivePacket(AddressOf _Port_ReceivePacket), New Object() {Line})
        End If
    End Sub

    Private Sub _Port_ReceivePacket(ByVal Line As String)
        ' An empty line is skipped because Substring(0, 1) would throw on it.
        If Line = "" Then Exit Sub

        Dim cmd As String = Line.Substring(0, 1)

        Select Case cmd
            Case "W"
                Dim AP_SSID As String
                Dim AP_Password As String
                Dim flag As Byte
                Dim Station_SSID As String
                Dim Station_Password As String

                ' After "W", characters 1–32 hold the AP SSID, 33–64 the AP password, 65–66 the
                ' hex flag, 67–98 the station SSID and 99–130 the station password. A line shorter
                ' than 131 characters throws here.
                AP_SSID = Line.Substring(1, 32).Replace(ChrW(255), Chr(0))
                AP_Password = Line.Substring(33, 32).Replace(ChrW(255), Chr(0))
                flag = Convert.ToByte(Line.Substring(65, 2), 16)

                Station_SSID = Line.Substring(67, 32).Replace(ChrW(255), Chr(0))
                Station_Password = Line.Substring(99, 32).Replace(ChrW(255), Chr(0))

                txt_AP_SSID.Text = AP_SSID
                txt_AP_Password.Text = AP_Password

                txt_Station_SSID.Text = Station_SSID
                txt_Station_Password.Text = Station_Password

                ' For example, a flag of "C6" sets channel 6 and checks both boxes. A low nibble
                ' of 0 or 13–15 leaves the channel control unchanged.
                If (flag And &HF) >= 1 And (flag And &HF) <= 12 Then
                    num_AP_Channel.Value = flag And &HF
                End If

                chk_AutoChannel.Checked = ((flag And &H80) <> 0)
                chk_StationEnable.Checked = ((flag And &H40) <> 0)
                isActive = True
                Timer1.Stop()
            Case Else

        End Select
    End Sub

    Private Sub chk_AutoChannel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_AutoChannel.CheckedChanged
        num_AP_Channel.Enabled = Not chk_AutoChannel.Checked
    End Sub

    Private Sub cmd_Set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Set.Click
        Dim AP_SSID As String = txt_AP_SSID.Text
        Dim AP_Password As String = txt_AP_Password.Text
        Dim Station_SSID As String = txt_Station_SSID.Text
        Dim Station_Password As String = txt_Station_Password.Text
        Dim flag As Byte = 0
        Dim strflag As String

        If chk_AutoChannel.Checked Then
            flag = flag Or &H80
        End If

        If chk_StationEnable.Checked Then
            flag = flag Or &H40
        End If

        ' For example, channel 11 with auto-channel gives 0x8B, sent as "8B". PadLeft keeps a bare
        ' channel such as 5 at two digits, "05".
        strflag = Hex(Convert.ToInt64(num_AP_Channel.Value) Or flag).PadLeft(2, "0"c)

        ' Text longer than 32 characters is not cut, which shifts the fields that follow it.
        While AP_SSID.Count < 32
            AP_SSID &= ChrW(255)
        End While

        While AP_Password.Count < 32
            AP_Password &= ChrW(255)
        End While

        While Station_SSID.Count < 32
            Station_SSID &= ChrW(255)
        End While

        While Station_Password.Count < 32
            Station_Password &= ChrW(255)
        End While

        ' The four strings are sent before the flag, whereas in the reply the flag follows the AP
        ' password.
        Port.Send("<WW" & AP_SSID & AP_Password & Station_SSID & Station_Password & strflag & ">")
        Me.Close()
    End Sub

    Private Sub frm_WiFiConfig_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Without a port, a retry after closing would throw.
        Timer1.Stop()
        ' Only an open port is disconnected, and clearing Port afterwards makes any later close
        ' skip this step.
        If Not Port Is Nothing AndAlso Port.isOpen Then
            Port.Disconnect(0)
        End If
        Port = Nothing
    End Sub

    Private Sub cmd_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Cancel.Click
        Me.Close()
    End Sub

    Private Sub chk_StationEnable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_StationEnable.CheckedChanged
        txt_Station_SSID.Enabled = chk_StationEnable.Checked
        txt_Station_Password.Enabled = chk_StationEnable.Checked
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If Not isActive Then
            ' Until a reply arrives, each tick reconnects and repeats the read request.
            Port.Connect()
            Port.Send("<RW>")
        Else
            Timer1.Stop()
        End If
    End Sub
End Class
