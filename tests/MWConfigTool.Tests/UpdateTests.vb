Imports System.IO
Imports MW_ConfigTool
Imports Res = MW_ConfigTool.My.Resources.Resources
Imports Xunit

Public Class UpdateTests
    ''' <summary>
    ''' Opens the update dialog from the main window and runs Act once the car's bootloader has
    ''' answered. Comes back when the dialog has closed.
    ''' </summary>
    Private Shared Sub InBootloader(Window As frm_Main, Act As Action(Of frm_Update))
        Dim Dialog As New OnDialog(Of frm_Update)(
            Sub(Update)
                Assert.True(WaitFor(Function() Update.cmd_Update.Enabled, 15), "no bootloader")
                Act(Update)
            End Sub)
        Window.cmd_Update.PerformClick()
        Dialog.Check()
    End Sub

    <Fact>
    Public Sub UpdateSendsTheFileToTheCar()
        Dim Firmware As String = Path.GetTempFileName()
        Dim Data(791) As Byte
        Call New Random(1).NextBytes(Data)
        File.WriteAllBytes(Firmware, Data)
        Using Car As StandIn = StandIn.Car()
            Dim Window As frm_Main = ConnectedWindow()
            Try
                InBootloader(Window,
                    Sub(Update)
                        Assert.Equal("1.2", Update.txt_BootVersion.Text)
                        Assert.Equal("1.10", Update.txt_MainFirmware.Text)
                        Update.txt_Firmware.Text = Firmware
                        Update.cmd_Update.PerformClick()
                    End Sub)
                Assert.Equal(Data, File.ReadAllBytes(StandIn.CarImage))
            Finally
                Drop(Window)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub FactoryResetBringsBackTheFactorySettings()
        Using Car As StandIn = StandIn.Car()
            Dim Window As frm_Main = ConnectedWindow()
            Try
                Dim Change As New OnDialog(Of frm_DCCConfig)(
                    Sub(Dialog)
                        Assert.True(WaitFor(Function() Dialog.num_DCC_Address.Value <> 3), "no answer from the car")
                        Dialog.num_DCC_Address.Value = 42
                        Dialog.cmd_Set.PerformClick()
                    End Sub)
                Window.cmd_DCCConfig.PerformClick()
                Change.Check()

                InBootloader(Window,
                    Sub(Update)
                        Dim Ask As New OnMessage("Yes")
                        Update.cmd_FactoryReset.PerformClick()
                        Ask.Check()
                        Assert.Equal(Res.FactoryReset, Ask.Text)
                    End Sub)

                Dim Reread As New OnDialog(Of frm_DCCConfig)(
                    Sub(Dialog)
                        Assert.True(WaitFor(Function() Dialog.num_DCC_Address.Value <> 3), "no answer from the car")
                        Assert.Equal(1000D, Dialog.num_DCC_Address.Value)
                        Dialog.cmd_Cancel.PerformClick()
                    End Sub)
                Window.cmd_DCCConfig.PerformClick()
                Reread.Check()
            Finally
                Drop(Window)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub MissingFileIsReportedAndNothingIsSent()
        Using Car As StandIn = StandIn.Car()
            Dim Window As frm_Main = ConnectedWindow()
            Try
                InBootloader(Window,
                    Sub(Update)
                        Dim Told As New OnMessage("OK")
                        Update.txt_Firmware.Text = "/tmp/no-such-firmware.bin"
                        Update.cmd_Update.PerformClick()
                        Told.Check()
                        Assert.Equal("fail to open firmware file", Told.Text)
                        Assert.Equal("Bootloader Mode", Update.l_Progress.Text)
                        ' Closing starts the car's application again.
                        Update.cmd_OK.PerformClick()
                    End Sub)
                Assert.False(File.Exists(StandIn.CarImage))
            Finally
                Drop(Window)
            End Try
        End Using
    End Sub
End Class
