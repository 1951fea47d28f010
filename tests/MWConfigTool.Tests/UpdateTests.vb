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
        Use(Of frm_Update)(Window.cmd_Update,
            Sub(Update)
                Assert.True(WaitFor(Function() Update.cmd_Update.Enabled, 15), "no bootloader")
                Act(Update)
            End Sub)
    End Sub

    <Fact>
    Public Sub UpdateSendsTheFileToTheCar()
        Dim Firmware As String = Path.GetTempFileName()
        Dim Data(999) As Byte
        Call New Random(1).NextBytes(Data)
        File.WriteAllBytes(Firmware, Data)
        ' Another program has the file open for reading.
        Using Viewer As New FileStream(Firmware, FileMode.Open, FileAccess.Read, FileShare.Read)
            WithCar(
                Sub(Window)
                    InBootloader(Window,
                        Sub(Update)
                            ' M_FW enables Update. (The lines before it can come before the dialog has
                            ' its window, and are dropped then.)
                            Assert.Equal("1.10", Update.txt_MainFirmware.Text)
                            Update.txt_Firmware.Text = Firmware
                            Update.cmd_Update.PerformClick()
                        End Sub)
                    ' The last page is filled up with zeros.
                    ReDim Preserve Data(1055)
                    Assert.Equal(Data, File.ReadAllBytes(StandIn.CarImage))
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub FactoryResetBringsBackTheFactorySettings()
        WithCar(
            Sub(Window)
                Use(Of frm_DCCConfig)(Window.cmd_DCCConfig,
                    Sub(Dialog)
                        DCCTests.WaitForAnswer(Dialog)
                        Dialog.num_DCC_Address.Value = 42
                        Dialog.cmd_Set.PerformClick()
                    End Sub)
                InBootloader(Window, Sub(Update) Assert.Equal(Res.FactoryReset, Answer(Update.cmd_FactoryReset, "Yes")))
                Use(Of frm_DCCConfig)(Window.cmd_DCCConfig,
                    Sub(Dialog)
                        DCCTests.WaitForAnswer(Dialog)
                        Assert.Equal(1000D, Dialog.num_DCC_Address.Value)
                        Dialog.cmd_Cancel.PerformClick()
                    End Sub)
            End Sub)
    End Sub

    <Fact>
    Public Sub MissingFileIsReportedAndNothingIsSent()
        WithCar(
            Sub(Window)
                InBootloader(Window,
                    Sub(Update)
                        Update.txt_Firmware.Text = "/tmp/no-such-firmware.bin"
                        Assert.Equal("fail to open firmware file", Answer(Update.cmd_Update, "OK"))
                        Assert.Equal("Bootloader Mode", Update.l_Progress.Text)
                        ' Closing starts the car's application again.
                        Update.cmd_OK.PerformClick()
                    End Sub)
                Assert.False(File.Exists(StandIn.CarImage))
            End Sub)
    End Sub
End Class
