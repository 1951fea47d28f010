''' <summary>
''' Dialog that lists the computer's serial port names and lets the user pick one. The chosen port
''' is test-opened with fixed settings (250000 baud, 8 data bits, one stop bit, no parity) and then
''' handed to Main.USB_Port. Escape or Button2 closes the dialog without choosing a port.
''' </summary>
Public Class frm_ManuellConnect

    Dim MainForm As frm_Main

    Public Sub New(ByRef MainForm As frm_Main)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Me.MainForm = MainForm

        ComboBox1.Items.Clear()
        For Each COMport As String In My.Computer.Ports.SerialPortNames
            ComboBox1.Items.Add(COMport)
        Next

        ' Hooks KeyDown on the form and, recursively, on every nested control, so Escape works
        ' whichever control has focus.
        AddKeyDownHandler(Me)

    End Sub


    Private Sub AddKeyDownHandler(ByRef Control As Control)
        For Each C As Control In Control.Controls
            AddKeyDownHandler(C)
        Next

        AddHandler Control.KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf frm_ManuellConnect_KeyDown)
    End Sub

    Private Sub frm_ManuellConnect_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Dim Port As New IO.Ports.SerialPort
            Port.PortName = ComboBox1.Text
            Port.BaudRate = 250000
            Port.DataBits = 8
            Port.StopBits = IO.Ports.StopBits.One
            Port.Parity = IO.Ports.Parity.None
            ' Opening and closing at once only checks that the port is usable; it is stored
            ' closed. On any failure, Main.USB_Port is cleared and the error message is shown.
            Port.Open()
            Port.Close()
            Main.USB_Port = Port
            Me.Close()
        Catch Ex As Exception
            Main.USB_Port = Nothing
            MsgBox(Ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the list, for instance after a device was plugged in while the dialog was open.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ComboBox1.Items.Clear()
        For Each COMport As String In My.Computer.Ports.SerialPortNames
            ComboBox1.Items.Add(COMport)
        Next

    End Sub
End Class
