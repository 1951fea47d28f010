''' <summary>
''' A dialog that reads and writes a device's DCC address, loco address and auto-address flag over a
''' serial link. The constructor wraps the given SerialPort, connects, sends "&lt;RA&gt;" and starts
''' Timer1, which repeats the connect and request on every tick until a reply is parsed. Replies
''' come in on the port's event and are passed to the UI thread; an "A" line fills the fields, sets
''' isActive and stops the timer. Set sends "&lt;WA...&gt;" built from the fields and closes;
''' closing stops the timer and disconnects the port.
''' </summary>
Public Class frm_DCCConfig

    Private WithEvents Port As USB_Port
    ''' <summary>
    ''' Becomes True once an address report has been parsed, which ends the retries in Timer1_Tick.
    ''' </summary>
    Dim isActive As Boolean = False

    Public Sub New(ByRef USB_Port As System.IO.Ports.SerialPort)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        Port = New USB_Port(USB_Port)
        Port.Connect()
        Port.Send("<RA>")
        isActive = False
        Timer1.Start()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        AddKeyDownHandler(Me)
    End Sub

    ''' <summary>
    ''' Recursion attaches the Escape handler to every nested control, so Escape closes the form
    ''' whichever control has focus.
    ''' </summary>
    Private Sub AddKeyDownHandler(ByRef Control As Control)
        'Loops through all of the controls on the form
        For Each SubControl As Control In Control.Controls
            AddKeyDownHandler(SubControl)
        Next

        'Adds the keydown handler to the current control here.
        'This Is done here so that the subcontrols are done first.
        AddHandler Control.KeyDown, AddressOf frm_DCCConfig_KeyDown
    End Sub

    Private Sub frm_DCCConfig_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Delegate Sub DPort_ReceivePacket(ByVal Line As String)

    Sub Port_ReceivePacket(ByVal Line As String) Handles Port.ReceivePacket
        If Me.IsHandleCreated = True Then
            ' Invoke runs the parsing on the UI thread so it can touch the controls; a reply that
            ' arrives before the handle exists is dropped.
            Me.Invoke(New DPort_ReceivePacket(AddressOf _Port_ReceivePacket), New Object() {Line})
        End If
    End Sub


    Sub _Port_ReceivePacket(ByVal Line As String)
        'ReceivePacket
        If Line.Count() > 0 Then
            Select Case Line.Substring(0, 1)
                Case "A" 'Address report
                    ' The layout is fixed: "A", then 4 hex digits DCC, 4 hex digits loco and 2 hex
                    ' digits flag, so "A0003000A01" gives 3, 10 and auto on.
                    Dim DCCAddress As UInt16 = Convert.ToUInt16(Line.Substring(1, 4), 16)
                    Dim LokAddress As UInt16 = Convert.ToUInt16(Line.Substring(5, 4), 16)
                    Dim isAutoAddress As Byte = Convert.ToByte(Line.Substring(9, 2), 16)
                    ' NumericUpDown rejects values outside Minimum..Maximum, so out-of-range DCC and
                    ' loco addresses leave their field unchanged.
                    If DCCAddress >= num_DCC_Address.Minimum And DCCAddress <= num_DCC_Address.Maximum Then
                        num_DCC_Address.Value = DCCAddress
                    End If
                    If LokAddress >= num_Lok_Address.Minimum And LokAddress <= num_Lok_Address.Maximum Then
                        num_Lok_Address.Value = LokAddress
                    End If
                    ' Any nonzero flag byte checks the box.
                    chk_Lok_Address_Auto.Checked = isAutoAddress
                    isActive = True
                    Timer1.Stop()

                Case Else
            End Select
        End If
    End Sub

    Private Sub cmd_Set_Click(sender As Object, e As EventArgs) Handles cmd_Set.Click
        ' Hex gives uppercase digits without padding, so 10 becomes "A" and then "000A", the same
        ' 4-digit form that the report uses.
        Dim DCCAddress As String = Hex(num_DCC_Address.Value).PadLeft(4, "0")
        Dim LokAddress As String = Hex(num_Lok_Address.Value).PadLeft(4, "0")
        Dim isAutoAddress As String = "00"
        If chk_Lok_Address_Auto.Checked Then
            isAutoAddress = "01"
        End If

        Port.Send("<WA" & DCCAddress & LokAddress & isAutoAddress & ">")
        Me.Close()
    End Sub

    Private Sub cmd_Cancel_Click(sender As Object, e As EventArgs) Handles cmd_Cancel.Click
        Me.Close()
    End Sub

    Private Sub frm_DCCConfig_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Without a port, a retry after closing would throw.
        Timer1.Stop()
        If Not Port Is Nothing Then
            If Port.isOpen Then
                Port.Disconnect(0)
            End If
        End If
        Port = Nothing
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If Not isActive Then
            Port.Connect()
            Port.Send("<RA>")
        Else
            Timer1.Stop()
        End If
    End Sub
End Class
