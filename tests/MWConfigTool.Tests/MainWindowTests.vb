Imports System.Windows.Forms
Imports MW_ConfigTool
Imports Res = MW_ConfigTool.My.Resources.Resources
Imports Xunit

Public Class MainWindowTests
    <Fact>
    Public Sub StartsDisconnectedWithOnlyConnectEnabled()
        ' WithWindow sets USB_Port to Nothing before building the window, so every test starts
        ' unconnected.
        WithWindow(Sub(Window)
                       Assert.Equal(Res.Disconnected, Window.l_State.Text)
                       Assert.True(Window.cmd_Connect.Enabled)
                       ' OrElse makes the check fail if any one of the four buttons is enabled.
                       Assert.False(Window.cmd_Update.Enabled OrElse Window.cmd_WiFiConfig.Enabled OrElse Window.cmd_DCCConfig.Enabled OrElse Window.cmd_DisplayConfig.Enabled)
                   End Sub)
    End Sub

    <Fact>
    Public Sub AutoDetectFindsTheCar()
        ' WithCar has already clicked Connect and waited until auto-detect's trial port closed.
        WithCar(Sub(Window)
                    Assert.Equal(Drawing.Color.Green, Window.l_State.ForeColor)
                    ' StandIn.Car waits until /dev/ttyUSB0 exists, so this is the port auto-detect
                    ' found the car on.
                    Assert.Equal("/dev/ttyUSB0", Main.USB_Port.PortName)
                    Assert.False(Window.cmd_Connect.Enabled)
                    ' AndAlso needs all four buttons enabled once connected.
                    Assert.True(Window.cmd_Update.Enabled AndAlso Window.cmd_WiFiConfig.Enabled AndAlso Window.cmd_DCCConfig.Enabled AndAlso Window.cmd_DisplayConfig.Enabled)
                End Sub)
    End Sub

    <Fact>
    Public Sub ConnectByHandStoresThePortAndRefusesAnEmptyName()
        ' Car is set inside the dialog's act, so it is declared here and disposed in Finally even
        ' when an assertion fails.
        Dim Car As StandIn = Nothing
        Try
            WithWindow(
                Sub(Window)
                    ' No car answers, so auto-detect gives up and asks; the user picks the port by hand.
                    Dim Pick As New OnDialog(Of frm_ManuellConnect)(
                        Sub(Dialog)
                            Dialog.ComboBox1.Text = ""
                            ' OK with an empty name shows a message box and connects nothing, so
                            ' USB_Port stays Nothing.
                            Assert.NotEmpty(Answer(Dialog.Button1, "OK"))
                            Assert.Null(Main.USB_Port)
                            ' The car is plugged in now, and Refresh lists its port.
                            Car = StandIn.Car()
                            ' The list was filled when the dialog opened, before the car existed,
                            ' so the port is missing until Refresh.
                            Assert.DoesNotContain("/dev/ttyUSB0", Dialog.ComboBox1.Items.Cast(Of String)())
                            Dialog.Button3.PerformClick()
                            Dialog.ComboBox1.SelectedItem = "/dev/ttyUSB0"
                            Dialog.Button1.PerformClick()
                        End Sub)
                    ' With no car, auto-detect fails and the tool asks whether to connect by hand.
                    ' "Yes" opens frm_ManuellConnect, which Pick is already waiting for.
                    Assert.Equal(Res.Manual_Connect, Answer(Window.cmd_Connect, "Yes"))
                    ' Check rethrows any assertion that failed inside the dialog's act.
                    Pick.Check()
                    Assert.Equal("/dev/ttyUSB0", Main.USB_Port.PortName)
                    Assert.Equal(Res.Connected, Window.l_State.Text)
                End Sub)
        Finally
            If Car IsNot Nothing Then Car.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub PortReceivesAgainAfterADisconnect()
        Using Car As StandIn = StandIn.Car()
            Dim Headers As Integer = 0
            ' The port is built straight on a SerialPort at 250000 baud, without the main window.
            Dim Port As New USB_Port(New IO.Ports.SerialPort("/dev/ttyUSB0", 250000))
            AddHandler Port.ReceivePacket, Sub(Line) If Line = "|PMW|" Then Headers += 1
            Port.Connect()
            Port.Disconnect()
            ' Resetting the count here means only headers received after the reconnect count.
            Headers = 0
            Assert.True(Port.Connect())
            ' A header within 10 seconds shows that receiving restarted after Disconnect.
            Assert.True(WaitFor(Function() Headers > 0), "nothing received")
            Port.Disconnect()
        End Using
    End Sub

    <Fact>
    Public Sub LosingThePortDisconnects()
        Using Car As StandIn = StandIn.Car()
            WithWindow(Sub(Window)
                           Connect(Window)
                           Car.Dispose()
                           Assert.True(WaitFor(Function() Window.l_State.Text = Res.Disconnected), "still connected")
                           ' On losing the port, the window drops USB_Port and enables only
                           ' Connect again.
                           Assert.Null(Main.USB_Port)
                           Assert.True(Window.cmd_Connect.Enabled)
                           Assert.False(Window.cmd_Update.Enabled OrElse Window.cmd_WiFiConfig.Enabled OrElse Window.cmd_DCCConfig.Enabled OrElse Window.cmd_DisplayConfig.Enabled)
                       End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub NewerToolVersionOffersTheShopPage()
        ' CT:1.01 is newer than the tool's version, which the next test shows to be 1.00.
        Using Server As StandIn = StandIn.UpdateServer("1.01")
            WithWindow(Sub(Window)
                           ' Yes hands the shop page to the browser, a host: the job ends there.
                           Assert.Equal(Res.New_Version, Answer(Window.cmd_ToolUpdate, "Yes"))
                           ' The wait cursor must be back to Default once the check has ended.
                           Assert.Equal(Cursors.Default, Window.Cursor)
                       End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub SameToolVersionIsUpToDate()
        Using Server As StandIn = StandIn.UpdateServer("1.00")
            ' With CT:1.00 the tool reports itself up to date, answered with OK.
            WithWindow(Sub(Window) Assert.Equal(Res.Version_OK, Answer(Window.cmd_ToolUpdate, "OK")))
        End Using
    End Sub
End Class
