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
End Class
