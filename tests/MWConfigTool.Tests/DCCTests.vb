Imports MW_ConfigTool
Imports Xunit

Public Class DCCTests
    ''' <summary>
    ''' Waits for the car's answer: the designer's 3 stays in the DCC address until then.
    ''' </summary>
    Friend Shared Sub WaitForAnswer(Dialog As frm_DCCConfig)
        ' WaitFor runs the UI in 10 ms steps for up to 10 seconds. The car's factory address 1000
        ' and the 2000 and 42 that the tests write all differ from 3, so the wait ends on the
        ' car's first answer.
        Assert.True(WaitFor(Function() Dialog.num_DCC_Address.Value <> 3), "no answer from the car")
    End Sub

    <Fact>
    Public Sub ReadsAndWritesTheCarsAddresses()
        WithCar(
            Sub(Window)
                Use(Of frm_DCCConfig)(Window.cmd_DCCConfig,
                    Sub(Dialog)
                        WaitForAnswer(Dialog)
                        Assert.Equal(1000D, Dialog.num_DCC_Address.Value)
                        Assert.Equal(3D, Dialog.num_Lok_Address.Value)
                        Assert.True(Dialog.chk_Lok_Address_Auto.Checked)
                        Dialog.num_DCC_Address.Value = 2000
                        Dialog.num_Lok_Address.Value = 1234
                        Dialog.chk_Lok_Address_Auto.Checked = False
                        Dialog.cmd_Set.PerformClick()
                    End Sub)
                ' Use clicks again only once the main window takes clicks after the first dialog
                ' has closed.
                Use(Of frm_DCCConfig)(Window.cmd_DCCConfig,
                    Sub(Dialog)
                        WaitForAnswer(Dialog)
                        Assert.Equal(2000D, Dialog.num_DCC_Address.Value)
                        Assert.Equal(1234D, Dialog.num_Lok_Address.Value)
                        Assert.False(Dialog.chk_Lok_Address_Auto.Checked)
                        Dialog.cmd_Cancel.PerformClick()
                    End Sub)
            End Sub)
    End Sub

    <Fact>
    Public Sub AddressesOutsideThreeTo2000LeaveTheirFields()
        Dim Dialog As New frm_DCCConfig(Nothing)
        Dialog.Show()
        Try
            ' DCC address 2000, loco address 1, auto off.
            Dialog.Port_ReceivePacket("A07D0000100")
            Assert.Equal(2000D, Dialog.num_DCC_Address.Value)
            ' Loco address 1 is below 3, so the field keeps its designer value 3. The auto
            ' checkbox still follows the packet.
            Assert.Equal(3D, Dialog.num_Lok_Address.Value)
            Assert.False(Dialog.chk_Lok_Address_Auto.Checked)
            ' DCC address 1, loco address 5, auto on.
            Dialog.Port_ReceivePacket("A0001000501")
            ' DCC address 1 is refused, so the field keeps 2000 from the packet before. Each field
            ' is checked on its own.
            Assert.Equal(2000D, Dialog.num_DCC_Address.Value)
            Assert.Equal(5D, Dialog.num_Lok_Address.Value)
            Assert.True(Dialog.chk_Lok_Address_Auto.Checked)
        Finally
            ' Closing in Finally keeps a failed assertion from leaving the form in
            ' Application.OpenForms, which OnDialog timers in later tests search.
            Dialog.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CancelBeforeTheCarAnswers()
        ' The dialog has no port. The second argument picks the button that OnDialog clicks once
        ' the modal loop runs, and the wait after it lets late retries run inside this test.
        CancelBeforeAnAnswer(New frm_DCCConfig(Nothing), Function(Dialog) Dialog.cmd_Cancel)
    End Sub
End Class
