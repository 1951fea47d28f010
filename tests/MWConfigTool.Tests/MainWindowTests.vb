Imports System.Windows.Forms
Imports MW_ConfigTool
Imports Res = MW_ConfigTool.My.Resources.Resources
Imports Xunit

Public Class MainWindowTests
    <Fact>
    Public Sub StartsDisconnectedWithOnlyConnectEnabled()
        Dim Window As frm_Main = MainWindow()
        Try
            Assert.Equal(Res.Disconnected, Window.l_State.Text)
            Assert.True(Window.cmd_Connect.Enabled)
            Assert.False(Window.cmd_Update.Enabled)
            Assert.False(Window.cmd_WiFiConfig.Enabled)
            Assert.False(Window.cmd_DCCConfig.Enabled)
            Assert.False(Window.cmd_DisplayConfig.Enabled)
        Finally
            Drop(Window)
        End Try
    End Sub

    <Fact>
    Public Sub AutoDetectFindsTheCar()
        Using Car As StandIn = StandIn.Car()
            Dim Window As frm_Main = MainWindow()
            Try
                Window.cmd_Connect.PerformClick()
                Assert.Equal(Res.Connected, Window.l_State.Text)
                Assert.Equal(Drawing.Color.Green, Window.l_State.ForeColor)
                Assert.Equal("/dev/ttyUSB0", Main.USB_Port.PortName)
                Assert.False(Window.cmd_Connect.Enabled)
                Assert.True(Window.cmd_Update.Enabled AndAlso Window.cmd_WiFiConfig.Enabled AndAlso Window.cmd_DCCConfig.Enabled AndAlso Window.cmd_DisplayConfig.Enabled)
            Finally
                Drop(Window)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ConnectByHandStoresThePortAndRefusesAnEmptyName()
        Dim Window As frm_Main = MainWindow()
        Dim Car As StandIn = Nothing
        Try
            ' No car answers, so auto-detect gives up and asks; the user picks the port by hand.
            Dim Ask As New OnMessage("Yes")
            Dim Pick As New OnDialog(Of frm_ManuellConnect)(
                Sub(Dialog)
                    Dim Refused As New OnMessage("OK")
                    Dialog.ComboBox1.Text = ""
                    Dialog.Button1.PerformClick()
                    Refused.Check()
                    Assert.Null(Main.USB_Port)
                    ' The car is plugged in now, and Refresh lists its port.
                    Car = StandIn.Car()
                    Assert.DoesNotContain("/dev/ttyUSB0", Dialog.ComboBox1.Items.Cast(Of String)())
                    Dialog.Button3.PerformClick()
                    Dialog.ComboBox1.SelectedItem = "/dev/ttyUSB0"
                    Dialog.Button1.PerformClick()
                End Sub)
            Window.cmd_Connect.PerformClick()
            Ask.Check()
            Pick.Check()
            Assert.Equal(Res.Manual_Connect, Ask.Text)
            Assert.Equal("/dev/ttyUSB0", Main.USB_Port.PortName)
            Assert.Equal(Res.Connected, Window.l_State.Text)
        Finally
            Drop(Window)
            If Car IsNot Nothing Then Car.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub LosingThePortDisconnects()
        Dim Car As StandIn = StandIn.Car()
        Dim Window As frm_Main = ConnectedWindow()
        Try
            Car.Dispose()
            Assert.True(WaitFor(Function() Window.l_State.Text = Res.Disconnected), "still connected")
            Assert.Null(Main.USB_Port)
            Assert.True(Window.cmd_Connect.Enabled)
            Assert.False(Window.cmd_Update.Enabled OrElse Window.cmd_WiFiConfig.Enabled OrElse Window.cmd_DCCConfig.Enabled OrElse Window.cmd_DisplayConfig.Enabled)
        Finally
            Drop(Window)
        End Try
    End Sub

    <Fact>
    Public Sub NewerToolVersionOffersTheShopPage()
        Using Server As StandIn = StandIn.UpdateServer("1.01")
            Dim Window As frm_Main = MainWindow()
            Try
                Dim Ask As New OnMessage("Yes")
                Window.cmd_ToolUpdate.PerformClick()
                Ask.Check()
                Assert.Equal(Res.New_Version, Ask.Text)
                ' Yes hands the shop page to the browser, a host: the job ends there.
                Assert.Equal(Cursors.Default, Window.Cursor)
            Finally
                Drop(Window)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub SameToolVersionIsUpToDate()
        Using Server As StandIn = StandIn.UpdateServer("1.00")
            Dim Window As frm_Main = MainWindow()
            Try
                Dim Told As New OnMessage("OK")
                Window.cmd_ToolUpdate.PerformClick()
                Told.Check()
                Assert.Equal(Res.Version_OK, Told.Text)
            Finally
                Drop(Window)
            End Try
        End Using
    End Sub
End Class
