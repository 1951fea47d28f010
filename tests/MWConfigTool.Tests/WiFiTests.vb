Imports System.Windows.Forms
Imports MW_ConfigTool
Imports Xunit

Public Class WiFiTests
    ''' <summary>
    ''' A field's text without the padding, which the dialog turns into Chr(0).
    ''' </summary>
    Private Shared Function Field(Box As TextBox) As String
        Return Box.Text.TrimEnd(ChrW(0))
    End Function

    <Fact>
    Public Sub ReadsAndWritesTheCarsWiFiSettings()
        WithCar(
            Sub(Window)
                Use(Of frm_WiFiConfig)(Window.cmd_WiFiConfig,
                    Sub(Dialog)
                        ' The AP SSID stays empty until the car's answer to RW fills it, so the
                        ' wait ends on that answer.
                        Assert.True(WaitFor(Function() Field(Dialog.txt_AP_SSID) <> ""), "no answer from the car")
                        Assert.Equal("MW-Car", Field(Dialog.txt_AP_SSID))
                        Assert.Equal("12345678", Field(Dialog.txt_AP_Password))
                        ' The factory flag 6 shows as channel 6, with auto channel and station
                        ' both off.
                        Assert.Equal(6D, Dialog.num_AP_Channel.Value)
                        Assert.False(Dialog.chk_AutoChannel.Checked)
                        ' The channel field is enabled because auto channel is off. The station
                        ' fields are disabled because the station is off.
                        Assert.True(Dialog.num_AP_Channel.Enabled)
                        Assert.False(Dialog.chk_StationEnable.Checked)
                        Assert.False(Dialog.txt_Station_SSID.Enabled)
                        Dialog.txt_AP_SSID.Text = "Layout"
                        Dialog.txt_AP_Password.Text = "secret99"
                        Dialog.num_AP_Channel.Value = 11
                        Dialog.chk_StationEnable.Checked = True
                        Dialog.txt_Station_SSID.Text = "Home"
                        Dialog.txt_Station_Password.Text = "homepass"
                        Dialog.cmd_Set.PerformClick()
                    End Sub)
                ' Reopening reads everything back from the car, so the values below show that Set
                ' wrote them.
                Use(Of frm_WiFiConfig)(Window.cmd_WiFiConfig,
                    Sub(Dialog)
                        Assert.True(WaitFor(Function() Field(Dialog.txt_AP_SSID) <> ""), "no answer from the car")
                        Assert.Equal("Layout", Field(Dialog.txt_AP_SSID))
                        Assert.Equal("secret99", Field(Dialog.txt_AP_Password))
                        ' Channel 11 and the station switch both travel in the one flag byte
                        ' written with the texts.
                        Assert.Equal(11D, Dialog.num_AP_Channel.Value)
                        Assert.True(Dialog.chk_StationEnable.Checked)
                        ' With the station on, its fields are enabled again.
                        Assert.True(Dialog.txt_Station_SSID.Enabled)
                        Assert.Equal("Home", Field(Dialog.txt_Station_SSID))
                        Assert.Equal("homepass", Field(Dialog.txt_Station_Password))
                        Dialog.cmd_Cancel.PerformClick()
                    End Sub)
            End Sub)
    End Sub

    <Fact>
    Public Sub ChannelOutsideOneToTwelveKeepsTheCurrentValue()
        ' There is no port here: packets go straight to Port_ReceivePacket.
        Dim Dialog As New frm_WiFiConfig(Nothing)
        Dialog.Show()
        Try
            Dim Text As New String(ChrW(255), 32)
            ' Channel 13, with auto channel and the station off.
            Dialog.Port_ReceivePacket("W" & Text & Text & "0D" & Text & Text)
            Assert.False(Dialog.chk_AutoChannel.Checked)
            ' Channel 13 is refused, so the field keeps its current value 1.
            Assert.Equal(1D, Dialog.num_AP_Channel.Value)
        Finally
            Dialog.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CancelBeforeTheCarAnswers()
        ' This is the same check as the DCC cancel, run on the WiFi dialog and its Cancel button.
        CancelBeforeAnAnswer(New frm_WiFiConfig(Nothing), Function(Dialog) Dialog.cmd_Cancel)
    End Sub
End Class
