Imports MW_ConfigTool
Imports Res = MW_ConfigTool.My.Resources.Resources
Imports Xunit

Public Class DisplayTests
    <Fact>
    Public Sub ShowsChangesAndAddsPages()
        WithCar(
            Sub(Window)
                Use(Of frm_DisplayConfig)(Window.cmd_DisplayConfig,
                    Sub(Dialog)
                        ' The car's page 0: the speed in km/h (H0) over the distance in m.
                        Assert.True(WaitFor(Function() Dialog.cb_Value1.SelectedIndex = 5), "no page 0 from the car")
                        Assert.Equal(2, Dialog.cb_LayoutType.SelectedIndex)
                        Assert.Equal(8, Dialog.cb_Value2.SelectedIndex)
                        ' With layout 2 the dialog offers exactly two values, so the third combo
                        ' stays hidden.
                        Assert.True(Dialog.cb_Value2.Visible)
                        Assert.False(Dialog.cb_Value3.Visible)
                        ' The preview is the first control in the page's Panel3. DirectCast throws
                        ' if layout 2 built any other layout control.
                        Dim Preview As DisplayLayout_Medium = DirectCast(Dialog.CurrentPage.Panel3.Controls(0), DisplayLayout_Medium)
                        Assert.Equal(Res.Header_Speed, Preview.l_Header.Text)
                        Assert.Equal("km/h", Preview.l_Unit.Text)
                        Assert.Equal("H0", Preview.l_Unit_Extra.Text)
                        Assert.Equal(Res.Label_Distance, Preview.l_SubLabel.Text)
                        Assert.Equal(" 0,00 m", Preview.l_SubValue.Text)
                        ' The button's text follows the car's answer for page 1, hence the wait.
                        ' An all-zero page 1 gives "+" to add it, not ">".
                        Assert.True(WaitFor(Function() Dialog.cmd_NextPage.Text = "+"), "page 1 is not offered")

                        ' Another value goes to the car's page 0.
                        Dialog.cb_Value2.SelectedIndex = 14
                        ' The preview's sub label changes as soon as the combo does, with no round
                        ' trip to the car.
                        Assert.Equal(Res.Label_Voltage, Preview.l_SubLabel.Text)

                        ' "+" opens the empty page 1, and a layout adds it.
                        Dialog.cmd_NextPage.PerformClick()
                        ' Page 1 is all zeros in the car, so it opens with layout index 0, the
                        ' empty layout.
                        Assert.True(WaitFor(Function() Dialog.CurrentPage.ID = 1), "page 1 did not open")
                        Assert.Equal(0, Dialog.cb_LayoutType.SelectedIndex)
                        Assert.Equal("<", Dialog.cmd_PreviousPage.Text)
                        ' Index 3 puts a DisplayLayout_Large in Panel3. Only then does page 1
                        ' count as used, so page 2 is offered.
                        Dialog.cb_LayoutType.SelectedIndex = 3
                        Assert.IsType(Of DisplayLayout_Large)(Dialog.CurrentPage.Panel3.Controls(0))
                        Assert.True(WaitFor(Function() Dialog.cmd_NextPage.Text = "+"), "page 2 is not offered")

                        ' Back on page 0, the car shows the changed value and has a page 1.
                        Dialog.cmd_PreviousPage.PerformClick()
                        ' Both conditions are awaited together: ">" rather than "+" shows that
                        ' page 1 now counts as an existing page.
                        Assert.True(WaitFor(Function() Dialog.CurrentPage.ID = 0 AndAlso Dialog.cmd_NextPage.Text = ">"), "page 0 did not come back")
                        ' 14 is the value chosen before leaving page 0, now shown again after the
                        ' move back.
                        Assert.Equal(14, Dialog.cb_Value2.SelectedIndex)
                        ' Page 0 has no page before it, so "<" stays disabled there.
                        Assert.False(Dialog.cmd_PreviousPage.Enabled)
                        Dialog.cmd_OK.PerformClick()
                    End Sub)
            End Sub)
    End Sub

    <Fact>
    Public Sub OutOfRangeLayoutAndValuesShowAsEmpty()
        ' There is no port here: packets go straight to Port_ReceivePacket.
        Dim Dialog As New frm_DisplayConfig(Nothing)
        Dialog.Show()
        Try
            ' Page 0 with layout 7 and values 17 and 255.
            Dialog.Port_ReceivePacket("D00" & "07" & "11" & "FF" & "0000000000")
            ' Layout 7 lies beyond the layouts the combo offers, so the page falls back to Empty
            ' at index 0. Values 0x11 and 0xFF fall back to index 0 in the same way.
            Assert.Equal(0, Dialog.cb_LayoutType.SelectedIndex)
            Assert.Equal(DisplayPage.DisplayLayout_e.Empty, Dialog.CurrentPage.Display_Layout_Type)
            Assert.Equal(0, Dialog.cb_Value1.SelectedIndex)
            Assert.Equal(0, Dialog.cb_Value2.SelectedIndex)
        Finally
            Dialog.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SmallLayoutShowsEachSpeedInItsUnit()
        ' Layout controls are built on their own, with no dialog and no car.
        Dim Page As New DisplayLayout_Small()
        Page.Parameter_1 = DisplayPage.ParameterType_e.SPEED_IPS
        Page.Parameter_2 = DisplayPage.ParameterType_e.SPEED_FPS
        ' Setting a parameter fills its value label with zero in that parameter's unit, and the
        ' label text comes from the resources.
        Assert.Equal("0,0 in/s", Page.l_Value1.Text)
        Assert.Equal("0,0 ft/s", Page.l_Value2.Text)
        Assert.Equal(Res.Label_Speed, Page.l_Label1.Text)
    End Sub

    <Fact>
    Public Sub MediumLayoutShowsASignOnlyForSignedValues()
        Dim Page As New DisplayLayout_Medium()
        Page.Parameter_Main = DisplayPage.ParameterType_e.SLOPEX
        ' SLOPEX gets a sign field, LOKADDR an empty one.
        Assert.Equal("-", Page.l_Sign.Text)
        Page.Parameter_Main = DisplayPage.ParameterType_e.LOKADDR
        Assert.Equal("", Page.l_Sign.Text)
    End Sub

    <Fact>
    Public Sub EmptyPageKeepsItsValues()
        ' The arguments are the page number, the layout and six value types. Empty builds no
        ' preview control, yet the value types stay on the page.
        Dim Page As New DisplayPage(1, DisplayPage.DisplayLayout_e.Empty, DisplayPage.ParameterType_e.VOLTAGE, 0, 0, 0, 0, 0)
        Assert.Equal(DisplayPage.ParameterType_e.VOLTAGE, Page.ParameterType1)
        Assert.Empty(Page.Panel3.Controls)
    End Sub
End Class
