''' <summary>
''' Drives a firmware update through a serial port wrapper. On construction it sends an escape byte
''' to push the device into its bootloader, and a timer resends it until an "M_FW:" reply arrives or
''' the tries run out. Replies arrive through the port's event and are marshalled to the UI thread,
''' where the State field decides how each line is read. Update loads the file as whole pages and
''' runs a handshake: each "&lt;WPDnnnn&gt;" request must be answered "OK" before that page's hex
''' text is sent, and the page's "OK" leads to the next request or to "&lt;WC0080&gt;". Closing in
''' bootloader mode sends "&lt;WC0080&gt;" and waits for the application's header before the form
''' really closes.
''' </summary>
Public Class frm_Update

    Private WithEvents Port As USB_Port

    Private Enum State_t
        IDLE
        PREPARE_PAGEWRITE
        WRITE_PAGE
        TRANSFER_FINISH
        UPDATE_MAIN
        UPDATE_DISPLAY
    End Enum

    Dim isBootloader As Boolean = False

    Dim UpdateData() As Byte

    Dim UpdateDataPage_ptr As Integer
    Dim UpdateData_ptr As Integer
    Private State As State_t

    Dim UpdateThread As System.Threading.Thread

    ''' <summary>
    ''' Number of timer ticks that may still resend the escape byte. It is decremented on every
    ''' tick, so with 3 the ticks 1 to 3 retry and tick 4 reports "Fail to Connect".
    ''' </summary>
    Dim Repeat_Counter = 3


    Private Sub cmd_OpenMainFirmware_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_OpenMainFirmware.Click
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            txt_Firmware.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Public Sub New(ByRef USB_Port As IO.Ports.SerialPort)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Port = New USB_Port(USB_Port)
        Port.Connect()
        ' The escape byte asks the device to enter its bootloader, and its status lines are then
        ' parsed in the IDLE state.
        Port.SendByte(&H1B)

        l_Progress.Text = "Start Bootloader"
        ' The wait cursor also blocks closing in frm_Update_Closing until a bootloader or
        ' application reply resets it.
        Me.Cursor = Cursors.WaitCursor

        State = State_t.IDLE
        gb_Update.Enabled = True
        Timer1.Start()

        ' The recursion adds the handler to every nested control and finally to the form itself,
        ' so Escape closes the form whichever control has focus.
        AddKeyDownHandler(Me)
    End Sub

    Private Sub AddKeyDownHandler(ByRef Control As System.Windows.Forms.Control)
        For Each child As System.Windows.Forms.Control In Control.Controls
            AddKeyDownHandler(child)
        Next

        AddHandler Control.KeyDown, AddressOf frm_Update_KeyDown
    End Sub

    Private Sub frm_Update_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Delegate Sub D_Port_ReceivePacket(ByVal Line As String)
    Private Sub Port_ReceivePacket(ByVal Line As String) Handles Port.ReceivePacket
        ' Invoke runs the handler synchronously on the UI thread, so State and the controls are
        ' only touched there.
        Invoke(New D_Port_ReceivePacket(AddressOf _Port_ReceivePacket), New Object() {Line})
    End Sub

    Private Sub _Port_ReceivePacket(ByVal Line As String)
        ' In PREPARE_PAGEWRITE a line not starting with "OK" is ignored. In WRITE_PAGE and
        ' TRANSFER_FINISH such a line aborts the transfer back to IDLE.
        Select Case State
            Case State_t.IDLE
                If Not Line.Length < 5 Then
                    Select Case Line.Substring(0, 5)
                        Case "BOOT:"
                            ' The two characters after the prefix become a dotted version, so
                            ' "BOOT:12" shows "1.2".
                            txt_BootVersion.Text = Line.Substring(5, 1) & "." & Line.Substring(6, 1)
                        Case "LOCK:"
                            txt_BootLock.Text = Line.Substring(5)
                        Case "FUSE:"
                            txt_BootFuses.Text = Line.Substring(5)
                        Case "D_FW:"
                            txt_DisplayFirmware.Text = Line.Substring(5)
                        Case "M_FW:"
                            ' This reply marks the bootloader as reached. It enables the buttons
                            ' and stops the retry timer.
                            l_Progress.Text = "Bootloader Mode"
                            Me.Cursor = Cursors.Default
                            isBootloader = True
                            cmd_FactoryReset.Enabled = True
                            cmd_Update.Enabled = True
                            Timer1.Stop()
                            txt_MainFirmware.Text = Line.Substring(5)
                        ' These five-character tags have no colon. The next line is judged in
                        ' UPDATE_MAIN or UPDATE_DISPLAY.
                        Case "M_UPD"
                            l_Progress.Text = "Update Main-Controller"
                            State = State_t.UPDATE_MAIN
                            pb_UpdateState.Style = ProgressBarStyle.Marquee
                        Case "D_UPD"
                            l_Progress.Text = "Update Display-Controller"
                            State = State_t.UPDATE_DISPLAY
                            pb_UpdateState.Style = ProgressBarStyle.Marquee
                        Case "S_APP"
                            l_Progress.Text = "Start Application"
                            ' The wait cursor keeps the form open until the application's "|PMW|"
                            ' header arrives.
                            Me.Cursor = Cursors.WaitCursor
                            pb_UpdateState.Style = ProgressBarStyle.Continuous
                            gb_Update.Enabled = False
                        Case "|PMW|"
                            ' A header sent just before the car took the escape byte is not the
                            ' restarted application: the car is still on its way to bootloader mode.
                            If Not isBootloader Then Exit Select
                            l_Progress.Text = "Application running"
                            Me.Cursor = Cursors.Default
                            isBootloader = False
                            Me.Close()
                    End Select
                End If
            Case State_t.PREPARE_PAGEWRITE
                If Line.Length >= 2 AndAlso Line.Substring(0, 2) = "OK" Then
                    ' The 264 bytes of the current page become 528 hex characters, two per byte,
                    ' so byte 10 becomes "0A". UpdateData_ptr moves 264 bytes per page and so
                    ' stays on a page boundary.
                    Dim PageData As String = ""
                    For k As Integer = 0 To 263
                        PageData &= Microsoft.VisualBasic.Hex(UpdateData(UpdateData_ptr)).PadLeft(2, "0")
                        UpdateData_ptr += 1
                    Next
                    If Not Port Is Nothing AndAlso Port.isOpen Then
                        Port.Send(PageData)
                        ' After this increment the counter equals the number of pages sent. It
                        ' serves both as the progress value and as the next page number.
                        UpdateDataPage_ptr += 1
                        State = State_t.WRITE_PAGE
                    Else
                        MsgBox("connection failed", MsgBoxStyle.Critical)
                        State = State_t.IDLE
                    End If
                End If


            Case State_t.WRITE_PAGE
                If Line.Length >= 2 AndAlso Line.Substring(0, 2) = "OK" Then
                    Invoke(New D_RefreshProgressBar(AddressOf _RefreshProgressBar), New Object() {UpdateDataPage_ptr})
                    ' Another page is requested only when a full 264 bytes remain after the
                    ' pointer. For a 1000 byte file, pages 0 to 3 are sent and then the finish
                    ' command.
                    If UpdateData.Length >= (UpdateData_ptr + 264) Then
                        If Not Port Is Nothing AndAlso Port.isOpen Then
                            ' The page number goes out as four hex digits, so page 10 is requested
                            ' as "<WPD000A>".
                            Port.Send("<WPD" & Microsoft.VisualBasic.Hex(UpdateDataPage_ptr).PadLeft(4, "0") & ">")
                            State = State_t.PREPARE_PAGEWRITE
                        Else
                            MsgBox("connection failed", MsgBoxStyle.Critical)
                            State = State_t.IDLE
                        End If
                    Else
                        ' The same command that Closing uses to leave the bootloader ends the
                        ' transfer here. Its "OK" is expected in TRANSFER_FINISH.
                        Port.Send("<WC0080>")
                        State = State_t.TRANSFER_FINISH
                    End If
                Else
                    MsgBox("connection failed", MsgBoxStyle.Critical)
                    State = State_t.IDLE
                End If

            Case State_t.TRANSFER_FINISH
                If Line.Length >= 2 AndAlso Line.Substring(0, 2) = "OK" Then
                    State = State_t.IDLE
                    ' Success is shown only by the button text; cmd_OK then returns DialogResult
                    ' OK.
                    cmd_OK.Text = "OK"
                Else
                    MsgBox("connection failed", MsgBoxStyle.Critical)
                    State = State_t.IDLE
                End If
            Case State_t.UPDATE_MAIN
                ' A single reply ends this step. "OK" is silent and anything else is reported.
                ' Both cases return to IDLE so that later status lines are parsed again.
                If Line.Length >= 2 AndAlso Line.Substring(0, 2) = "OK" Then
                    State = State_t.IDLE
                Else
                    MsgBox("updated failed", MsgBoxStyle.Critical)
                    State = State_t.IDLE
                End If
            Case State_t.UPDATE_DISPLAY
                If Line.Length >= 2 AndAlso Line.Substring(0, 2) = "OK" Then
                    State = State_t.IDLE
                Else
                    MsgBox("updated failed", MsgBoxStyle.Critical)
                    State = State_t.IDLE
                End If
        End Select
    End Sub

    Private Sub cmd_Update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Update.Click
        If My.Computer.FileSystem.FileExists(txt_Firmware.Text) Then

            Dim fs As New IO.FileStream(txt_Firmware.Text, IO.FileMode.Open, IO.FileAccess.Read)
            ' The data is filled up with zeros to whole pages of 264 bytes, so 1000 bytes give 1056.
            ReDim UpdateData(Math.Ceiling(fs.Length / 264) * 264 - 1)
            ' Only the first fs.Length bytes are read, and the padding stays zero.
            fs.Read(UpdateData, 0, fs.Length)
            fs.Close()

            ' The data holds whole pages, so 1000 bytes give 4 pages and a maximum of 4.
            ' _RefreshProgressBar ignores values above this maximum.
            pb_UpdateState.Maximum = UpdateData.Count() / 264
            pb_UpdateState.Value = 0

            UpdateDataPage_ptr = 0
            UpdateData_ptr = 0
            If Not Port Is Nothing AndAlso Port.isOpen Then
                ' The handshake starts with page 0, "<WPD0000>". Its "OK" is handled in
                ' PREPARE_PAGEWRITE.
                Port.Send("<WPD" & Microsoft.VisualBasic.Hex(UpdateDataPage_ptr).PadLeft(4, "0") & ">")
                l_Progress.Text = "transfer file"
                State = State_t.PREPARE_PAGEWRITE
            Else
                MsgBox("connection failed", MsgBoxStyle.Critical)
                State = State_t.IDLE
            End If

        Else
            MsgBox("fail to open firmware file", MsgBoxStyle.Critical)
        End If
    End Sub

    Private Delegate Sub D_RefreshProgressBar(ByVal Value As Integer)
    Private Sub _RefreshProgressBar(ByVal Value As Integer)
        If pb_UpdateState.Maximum >= Value Then
            pb_UpdateState.Value = Value
        End If
    End Sub

    Private Sub frm_Update_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' A wait cursor marks an exchange in progress, such as starting the bootloader or the
        ' application. Both Escape and the window's close button are refused then.
        If Me.Cursor = Cursors.WaitCursor Then
            e.Cancel = True
            Exit Sub
        End If
        ' In bootloader mode the close is cancelled and turned into the application-start command.
        ' The form closes later, when "|PMW|" clears isBootloader. If sending throws, the port is
        ' dropped and the close goes ahead.
        If isBootloader Then
            Try
                If Not Port Is Nothing AndAlso Port.isOpen Then
                    Port.Send("<WC0080>")
                    l_Progress.Text = "Start Application"
                    Me.Cursor = Cursors.WaitCursor
                    e.Cancel = True
                    Exit Sub
                End If
            Catch ex As Exception
                isBootloader = False
                Port = Nothing
            End Try
        Else
            Try
                ' Disconnect errors are swallowed because the form closes regardless.
                Port.Disconnect(1000)
            Catch ex As Exception
            End Try
            Port = Nothing
        End If
    End Sub

    Private Sub cmd_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_OK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If Repeat_Counter > 0 Then
            ' A tick only retries while the bootloader has not answered. It reconnects first if
            ' the port is closed, and it resets State to IDLE so replies are parsed as status
            ' lines.
            If Not isBootloader Then
                If Not Port Is Nothing Then
                    If Not Port.isOpen Then
                        Port.Connect()
                    End If
                    Port.SendByte(&H1B)

                    l_Progress.Text = "Start Bootloader"
                    Me.Cursor = Cursors.WaitCursor

                    State = State_t.IDLE
                End If
            Else
                ' The bootloader has already answered, so the tick only stops the timer.
                Timer1.Stop()
            End If
            Repeat_Counter -= 1
        Else
            Timer1.Stop()
            Me.Cursor = Cursors.Default
            MsgBox("Fail to Connect", MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub cmd_FactoryReset_Click(sender As Object, e As EventArgs) Handles cmd_FactoryReset.Click
        ' The reset command is sent only after the user confirms with Yes.
        Dim result As MsgBoxResult = MsgBox(My.Resources.FactoryReset, MsgBoxStyle.YesNo)
        If result = MsgBoxResult.Yes Then
            Port.Send("<WBE0000FF>")
            ' A 10 ms pause follows the reset command. The button is enabled only in bootloader
            ' mode, so Close then sends "<WC0080>" and waits for the application rather than
            ' closing at once.
            System.Threading.Thread.Sleep(10)
            Me.Close()

        End If
    End Sub

End Class
