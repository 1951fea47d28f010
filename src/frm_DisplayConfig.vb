' Edits the display pages stored on a device connected by serial port, one page at a time, by
' exchanging short bracketed hex commands through a USB_Port wrapper. Each page is read with an
' "<RD..>" request, and the device answers with a line starting with "D". The answer for the
' current page fills the combo boxes and CurrentPage, and the answer for the following page
' decides whether the Next button offers ">", "+" or nothing. User edits update CurrentPage and
' are written back with "<WD..>", then both pages are re-read so the form reflects what the device
' now holds. A timer repeats the opening request until the first matching answer arrives.
Imports System.ComponentModel
Imports System.IO.Ports

Public Class frm_DisplayConfig

    Private Structure DisplayPage_t
        Dim Layout As Byte
        Dim Value1 As Byte
        Dim Value2 As Byte
        Dim Value3 As Byte
        Dim Value4 As Byte
        Dim Value5 As Byte

        Public Sub New(Layout As Byte, Value1 As Byte, Value2 As Byte, Value3 As Byte, Value4 As Byte, Value5 As Byte)
            Me.Layout = Layout
            Me.Value1 = Value1
            Me.Value2 = Value2
            Me.Value3 = Value3
            Me.Value4 = Value4
            Me.Value5 = Value5
        End Sub
    End Structure


#Region "Eigenschaften"

    ''' <summary>
    ''' Declared WithEvents so that its ReceivePacket event reaches Port_ReceivePacket; setting it
    ''' to Nothing on close also detaches that handler.
    ''' </summary>
    Private WithEvents Port As USB_Port
#End Region

#Region "Event Definitionen"

    ''' <summary>
    ''' Lets Port_ReceivePacket marshal a received line onto the UI thread through Control.Invoke.
    ''' </summary>
    Private Delegate Sub DPort_ReceivePacket(ByVal Line As String)

#End Region

    ''' <summary>
    ''' Set once the current page has been answered; it stops the retry timer, and nothing in this
    ''' form clears it again.
    ''' </summary>
    Dim isActive As Boolean = False
    ''' <summary>
    ''' ID of the page whose "D" reply should fill the form; a reply for this ID plus one only
    ''' updates the Next button.
    ''' </summary>
    Dim CurrentDisplayIndex = 0
    Dim isLastDisplay As Boolean = False
    ''' <summary>
    ''' Starts True so that no change handler writes to the device before the first page has been
    ''' loaded.
    ''' </summary>
    Dim isDisplayLoad As Boolean = True

    Public Sub New(ByRef USB_Port As IO.Ports.SerialPort)
        InitializeComponent()
        Port = New USB_Port(USB_Port)
        Port.Connect()
        Port.Send("<RD00>")
        Port.Send("<WP00>")
        Port.Send("<RD01>")
        CurrentDisplayIndex = 0
        Timer1.Start()
        AddKeyDownHandler(Me)
    End Sub

    ''' <summary>
    ''' Recurses through the child controls, so Escape closes the form whichever control has focus;
    ''' only controls that exist at construction time get the handler.
    ''' </summary>
    Private Sub AddKeyDownHandler(ByRef Control As System.Windows.Forms.Control)
        For Each Child As Control In Control.Controls
            AddKeyDownHandler(Child)
        Next
        AddHandler Control.KeyDown, AddressOf Me.frm_DisplayConfig_KeyDown
    End Sub

    Private Sub frm_DisplayConfig_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The port may raise this off the UI thread, so the work is invoked on the form's thread.
    ''' Control.Invoke rethrows the handler's exceptions here, so malformed lines are swallowed by
    ''' the empty Catch.
    ''' </summary>
    Public Sub Port_ReceivePacket(ByVal Line As String) Handles Port.ReceivePacket
        Try
            If Me.IsHandleCreated Then
                Me.Invoke(New DPort_ReceivePacket(AddressOf _Port_ReceivePacket), New Object() {Line})
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub _Port_ReceivePacket(ByVal Line As String)
        Debug.Print(Line)


        ' Expects at least 17 characters: "D" followed by eight two-digit hex fields. For example
        ' "D0102030000000000" gives ID 1, layout 2, Value_1 3 and zeros for the rest.
        Dim Start As String = Line.Substring(0, 1)
        If Start = "D" Then
            Dim Display_ID As Byte = Convert.ToByte(Line.Substring(1, 2), 16)
            Dim Display_Layout As Byte = Convert.ToByte(Line.Substring(3, 2), 16)
            ' A code at or past the _End_ marker is replaced by 0, so SelectedIndex is never set
            ' beyond the known entries.
            If Display_Layout >= DisplayPage.DisplayLayout_e._End_ Then Display_Layout = 0
            Dim Value_1 As Byte = Convert.ToByte(Line.Substring(5, 2), 16)
            If Value_1 >= DisplayPage.ParameterType_e._End_ Then Value_1 = 0
            Dim Value_2 As Byte = Convert.ToByte(Line.Substring(7, 2), 16)
            If Value_2 >= DisplayPage.ParameterType_e._End_ Then Value_2 = 0
            Dim Value_3 As Byte = Convert.ToByte(Line.Substring(9, 2), 16)
            If Value_3 >= DisplayPage.ParameterType_e._End_ Then Value_3 = 0
            Dim Value_4 As Byte = Convert.ToByte(Line.Substring(11, 2), 16)
            If Value_4 >= DisplayPage.ParameterType_e._End_ Then Value_4 = 0
            Dim Value_5 As Byte = Convert.ToByte(Line.Substring(13, 2), 16)
            If Value_5 >= DisplayPage.ParameterType_e._End_ Then Value_5 = 0
            Dim Value_6 As Byte = Convert.ToByte(Line.Substring(15, 2), 16)
            If Value_6 >= DisplayPage.ParameterType_e._End_ Then Value_6 = 0

            If CurrentDisplayIndex = Display_ID Then
                ' Setting SelectedIndex fires the change handlers; while this flag is True their
                ' SendDisplayData calls return without echoing the loaded page back to the device.
                isDisplayLoad = True
                cb_LayoutType.SelectedIndex = Display_Layout
                cb_Value1.SelectedIndex = Value_1
                cb_Value2.SelectedIndex = Value_2
                cb_Value3.SelectedIndex = Value_3
                cb_Value4.SelectedIndex = Value_4
                cb_Value5.SelectedIndex = Value_5
                cb_Value6.SelectedIndex = Value_6
                isDisplayLoad = False

                ' Set explicitly after the combos because the change handlers fill only the layout
                ' and parameter fields, never the ID.
                With CurrentPage
                    .ID = Display_ID
                    .Display_Layout_Type = Display_Layout
                    .ParameterType1 = Value_1
                    .ParameterType2 = Value_2
                    .ParameterType3 = Value_3
                    .ParameterType4 = Value_4
                    .ParameterType5 = Value_5
                    .ParameterType6 = Value_6
                End With

                If Display_ID > 0 Then
                    cmd_PreviousPage.Enabled = True
                    cmd_PreviousPage.Text = "<"
                Else
                    cmd_PreviousPage.Enabled = False
                    cmd_PreviousPage.Text = ""
                End If
                ' Stopping the timer and setting isActive ends the repeated opening handshake.
                Timer1.Stop()
                isActive = True
            ElseIf CurrentDisplayIndex + 1 = Display_ID Then
                ' Relies on the current page's reply arriving first, which the send order RD
                ' current then RD next normally gives. An empty current page offers no next page.
                ' An empty following page offers "+" only while its ID is below 15, so on page 13
                ' the button shows "+", but on page 14 it is disabled.
                If CurrentPage.Display_Layout_Type <> 0 Then
                    If Display_Layout = 0 Then
                        If Display_ID < 15 Then
                            cmd_NextPage.Enabled = True
                            cmd_NextPage.Text = "+"
                        Else
                            cmd_NextPage.Enabled = False
                            cmd_NextPage.Text = ""
                        End If
                    Else
                        cmd_NextPage.Enabled = True
                        cmd_NextPage.Text = ">"
                    End If

                Else
                    cmd_NextPage.Enabled = False
                    cmd_NextPage.Text = ""
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Omitted arguments default to empty, which hides the matching combo box, so
    ''' Set_Parameter("Main") shows only the first one.
    ''' </summary>
    Private Sub Set_Parameter(Optional ByVal Value1 As String = "", Optional ByVal Value2 As String = "", Optional ByVal Value3 As String = "", Optional ByVal Value4 As String = "", Optional ByVal Value5 As String = "", Optional ByVal Value6 As String = "")
        l_Value1.Text = Value1
        cb_Value1.Visible = (Value1 <> "")
        l_Value2.Text = Value2
        cb_Value2.Visible = (Value2 <> "")
        l_Value3.Text = Value3
        cb_Value3.Visible = (Value3 <> "")
        l_Value4.Text = Value4
        cb_Value4.Visible = (Value4 <> "")
        l_Value5.Text = Value5
        cb_Value5.Visible = (Value5 <> "")
        l_Value6.Text = Value6
        cb_Value6.Visible = (Value6 <> "")
    End Sub

    ''' <summary>
    ''' The outgoing frame mirrors the incoming "D" format. For example ID 1, layout 2 and
    ''' parameters 3,0,0,0,0,0 become "&lt;WD0102030000000000&gt;", with Hex giving upper-case
    ''' digits and PadLeft adding the leading zero.
    ''' </summary>
    Private Sub SendDisplayData(Display As DisplayPage)
        If Display Is Nothing Then Return
        If isDisplayLoad Then Return
        Dim DisplayData As String = "<WD"
        With Display
            DisplayData &= Hex(.ID).PadLeft(2, "0"c)
            DisplayData &= Hex(.Display_Layout_Type).PadLeft(2, "0"c)
            DisplayData &= Hex(.ParameterType1).PadLeft(2, "0"c)
            DisplayData &= Hex(.ParameterType2).PadLeft(2, "0"c)
            DisplayData &= Hex(.ParameterType3).PadLeft(2, "0"c)
            DisplayData &= Hex(.ParameterType4).PadLeft(2, "0"c)
            DisplayData &= Hex(.ParameterType5).PadLeft(2, "0"c)
            DisplayData &= Hex(.ParameterType6).PadLeft(2, "0"c)
        End With
        DisplayData &= ">"
        If Main.USB_Port IsNot Nothing Then
            Port.Send(DisplayData)
            ' After writing, the same page and the page after it are re-read, so the form and the
            ' Next button follow the device's stored state.
            Port.Send("<WP" & Hex(Display.ID).PadLeft(2, "0"c) & ">")
            Port.Send("<RD" & Hex(Display.ID).PadLeft(2, "0"c) & ">")
            Port.Send("<RD" & Hex(Display.ID + 1).PadLeft(2, "0"c) & ">")
        End If

    End Sub

    Private Sub cb_LayoutType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_LayoutType.SelectedIndexChanged
        'Parameter festlegen
        Select Case cb_LayoutType.SelectedIndex
            Case 0  'Empty
                Set_Parameter()

                ' Layouts 0, 2 and 3 reserve two rows and layout 1 reserves six. With a combo 21
                ' pixels high, two rows give 2*(21+7.5)+20 = 77 and six rows give 191; the form
                ' height adds the display group and a fixed 102.
                gb_ValueConfig.Height = 2 * (cb_Value1.Height + 7.5) + 20
                Me.Height = gb_Display.Height + gb_ValueConfig.Height + 102

            Case 1  '6 Indexe
                Set_Parameter(My.Resources.Resources.Value & " 1", My.Resources.Resources.Value & " 2", My.Resources.Resources.Value & " 3", My.Resources.Resources.Value & " 4", My.Resources.Resources.Value & " 5", My.Resources.Resources.Value & " 6")

                gb_ValueConfig.Height = 6 * (cb_Value1.Height + 7.5) + 20
                Me.Height = gb_Display.Height + gb_ValueConfig.Height + 102
            Case 2  '2 Indexe
                Set_Parameter("Main", "Sub")

                gb_ValueConfig.Height = 2 * (cb_Value1.Height + 7.5) + 20
                Me.Height = gb_Display.Height + gb_ValueConfig.Height + 102
            Case 3  '1 Index
                Set_Parameter("Main")

                gb_ValueConfig.Height = 2 * (cb_Value1.Height + 7.5) + 20
                Me.Height = gb_Display.Height + gb_ValueConfig.Height + 102
        End Select

        CurrentPage.Display_Layout_Type = cb_LayoutType.SelectedIndex()
        SendDisplayData(CurrentPage)
    End Sub

    Private Sub cb_Value1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_Value1.SelectedIndexChanged
        ' A SelectedIndex of -1 (no selection) leaves CurrentPage unchanged, but the page is still
        ' sent.
        If CurrentPage IsNot Nothing AndAlso cb_Value1.SelectedIndex >= 0 Then CurrentPage.ParameterType1 = cb_Value1.SelectedIndex
        SendDisplayData(CurrentPage)
    End Sub

    Private Sub cb_Value2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_Value2.SelectedIndexChanged
        If CurrentPage IsNot Nothing AndAlso cb_Value2.SelectedIndex >= 0 Then CurrentPage.ParameterType2 = cb_Value2.SelectedIndex
        SendDisplayData(CurrentPage)
    End Sub

    Private Sub cb_Value3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_Value3.SelectedIndexChanged
        If CurrentPage IsNot Nothing AndAlso cb_Value3.SelectedIndex >= 0 Then CurrentPage.ParameterType3 = cb_Value3.SelectedIndex
        SendDisplayData(CurrentPage)
    End Sub

    Private Sub cb_Value4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_Value4.SelectedIndexChanged
        If CurrentPage IsNot Nothing AndAlso cb_Value4.SelectedIndex >= 0 Then CurrentPage.ParameterType4 = cb_Value4.SelectedIndex
        SendDisplayData(CurrentPage)
    End Sub

    Private Sub cb_Value5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_Value5.SelectedIndexChanged
        If CurrentPage IsNot Nothing AndAlso cb_Value5.SelectedIndex >= 0 Then CurrentPage.ParameterType5 = cb_Value5.SelectedIndex
        SendDisplayData(CurrentPage)
    End Sub

    Private Sub cb_Value6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cb_Value6.SelectedIndexChanged
        If CurrentPage IsNot Nothing AndAlso cb_Value6.SelectedIndex >= 0 Then CurrentPage.ParameterType6 = cb_Value6.SelectedIndex
        SendDisplayData(CurrentPage)
    End Sub

    Private Sub cmd_OK_Click(sender As Object, e As EventArgs) Handles cmd_OK.Click
        Me.Close()
    End Sub

    Private Sub frm_DisplayConfig_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            If Port IsNot Nothing Then
                If Port.isOpen Then
                    ' Disconnect errors are ignored so closing cannot fail. Clearing Port
                    ' afterwards makes the timer tick return early and stops further receive
                    ' events.
                    Port.Disconnect(0)
                End If
            End If
        Catch ex As Exception

        End Try
        Port = Nothing
    End Sub

    Private Sub frm_DisplayConfig_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The initial layout selection fires the layout handler to size the form. While
        ' isDisplayLoad is still True, its SendDisplayData call writes nothing.
        cb_LayoutType.SelectedIndex = 2
    End Sub

    Private Sub cmd_PreviousPage_Click(sender As Object, e As EventArgs) Handles cmd_PreviousPage.Click
        If CurrentPage Is Nothing Then Return
        ' Decrements with a floor of 0. CurrentDisplayIndex is assigned after the sends, which is
        ' harmless: replies are invoked on this same UI thread and cannot run until this handler
        ' returns.
        Dim PageIndex As Byte = CurrentPage.ID
        If PageIndex > 0 Then PageIndex -= 1
        Port.Send("<RD" & Hex(PageIndex).PadLeft(2, "0"c) & ">")
        Port.Send("<WP" & Hex(PageIndex).PadLeft(2, "0"c) & ">")
        Port.Send("<RD" & Hex(PageIndex + 1).PadLeft(2, "0"c) & ">")
        CurrentDisplayIndex = PageIndex
    End Sub

    Private Sub cmd_NextPage_Click(sender As Object, e As EventArgs) Handles cmd_NextPage.Click
        If CurrentPage Is Nothing Then Return
        ' An empty page has no successor to move to.
        If CurrentPage.Display_Layout_Type = 0 Then Return

        Dim PageIndex As Byte = CurrentPage.ID
        ' Capped at 15, so clicking on page 15 simply reloads page 15 and asks for page 16 ("10").
        If PageIndex < 15 Then PageIndex += 1
        Port.Send("<RD" & Hex(PageIndex).PadLeft(2, "0"c) & ">")
        Port.Send("<WP" & Hex(PageIndex).PadLeft(2, "0"c) & ">")
        Port.Send("<RD" & Hex(PageIndex + 1).PadLeft(2, "0"c) & ">")
        CurrentDisplayIndex = PageIndex
    End Sub

    ''' <summary>
    ''' Repeats the opening handshake each tick, reconnecting if needed, until a reply for page 0
    ''' sets isActive.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If isActive Then
            Timer1.Stop()
            Return
        End If

        If Port Is Nothing Then Return
        If Port.isOpen = False Then Port.Connect()

        Port.Send("<RD00>")
        Port.Send("<WP00>")
        Port.Send("<RD01>")
        CurrentDisplayIndex = 0

    End Sub
End Class
