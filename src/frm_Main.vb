' The main window manages one serial connection, stored in Main.USB_Port, and opens the connection
' and configuration dialogs around it. The isConnected property reads its value from whether that
' port is set. Its setter updates the status label, enables only the buttons that fit the state,
' and starts or stops a timer. While the timer runs, it checks the system's serial port names and
' drops the connection when the port disappears. A separate button downloads a version list and
' compares it with the tool's own version.
Imports System.IO.Ports
Imports System.Net

Public Class frm_Main
    ''' <summary>
    ''' The getter ignores the last value assigned and checks the port instead. Setting False also
    ''' clears Main.USB_Port, so a later read returns False.
    ''' </summary>
    Private Property isConnected As Boolean
        Get
            Return (Main.USB_Port IsNot Nothing)
        End Get
        Set(ByVal value As Boolean)
            If value Then
                l_State.ForeColor = Color.Green
                l_State.Text = My.Resources.Connected
                Timer1.Start()
            Else
                Main.USB_Port = Nothing
                l_State.ForeColor = Color.Red
                l_State.Text = My.Resources.Disconnected
                Timer1.Stop()
            End If

            ' Connect is enabled only while disconnected, and each port-dependent dialog button
            ' only while connected.
            cmd_Connect.Enabled = Not value
            cmd_Update.Enabled = value
            cmd_WiFiConfig.Enabled = value
            cmd_DCCConfig.Enabled = value
            cmd_DisplayConfig.Enabled = value
        End Set
    End Property
    Private Const CT_VERSION As String = "1.00"
    Private Online_CT_Version As String
    Private Online_MW_Version As String
    Private Online_PA_Version As String

    ''' <summary>
    ''' The timer detects a port that has vanished, for example an unplugged device. If the open
    ''' port's name is no longer listed, the connection is dropped, which also stops this timer.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        Dim found As Boolean
        If Main.USB_Port Is Nothing Then
            Exit Sub
        End If
        found = False
        For Each port As String In My.Computer.Ports.SerialPortNames
            If port = Main.USB_Port.PortName Then
                found = True
                Exit For
            End If
        Next
        If Not found Then
            isConnected = False
        End If
    End Sub

    Private Sub cmd_Connect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Connect.Click
        Dim frm As New frm_Connection(Me)
        frm.ShowDialog()
        ' The dialog sets Main.USB_Port when it succeeds. Reassigning the property makes the label
        ' and buttons match the result.
        isConnected = Main.USB_Port IsNot Nothing
        If Not isConnected Then
            Dim ret As MsgBoxResult
            ' If the automatic connection left no port, the user can choose manual port selection
            ' instead.
            ret = MsgBox(My.Resources.Manual_Connect, MsgBoxStyle.YesNo)
            If ret = MsgBoxResult.Yes Then
                Dim manuell As New frm_ManuellConnect(Me)
                manuell.ShowDialog()
                isConnected = Main.USB_Port IsNot Nothing
            End If
        End If
    End Sub

    Private Sub cmd_Update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Update.Click
        Dim frm As New frm_Update(Main.USB_Port)
        frm.ShowDialog()
    End Sub

    Private Sub cmd_WiFiConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_WiFiConfig.Click
        Dim frm As New frm_WiFiConfig(Main.USB_Port)
        frm.ShowDialog()
    End Sub

    Private Sub cmd_DCCConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_DCCConfig.Click
        Dim frm As New frm_DCCConfig(Main.USB_Port)
        frm.ShowDialog()
    End Sub

    Private Sub cmd_DisplayConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_DisplayConfig.Click
        Dim frm As New frm_DisplayConfig(Main.USB_Port)
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' End stops the whole application when this window closes, not just this form.
    ''' </summary>
    Private Sub frm_Main_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        End
    End Sub

    Private Sub frm_Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim textSize As Size

        Me.Text = "SOLDERA Messwagen ConfigTool v" & CT_VERSION
        textSize = TextRenderer.MeasureText(cmd_ToolUpdate.Text, cmd_ToolUpdate.Font)
        ' The button is sized to fit its measured text, plus 10 pixels of width and 8 of height as
        ' padding.
        cmd_ToolUpdate.Size = textSize + New Size(10, 8)
    End Sub

    Private Sub cmd_ToolUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_ToolUpdate.Click
        Dim client As WebClient
        Dim UpdatefileUrl As String
        Dim versions As String

        Me.Cursor = Cursors.WaitCursor
        Try
            UpdatefileUrl = "http://updates.example/55050_Versions.txt"
            client = New WebClient()
            versions = client.DownloadString(UpdatefileUrl)
            ' Each line split on CRLF, such as "CT:1.01", stores the text after its
            ' three-character prefix. Lines shorter than six characters or with an unknown prefix
            ' are skipped.
            For Each line As String In versions.Split(New String() {vbCrLf}, StringSplitOptions.None)
                If line.Length < 6 Then
                    Continue For
                End If
                Select Case line.Substring(0, 3)
                    Case "CT:"
                        Online_CT_Version = line.Substring(3)
                    Case "MW:"
                        Online_MW_Version = line.Substring(3)
                    Case "PA:"
                        Online_PA_Version = line.Substring(3)
                End Select
            Next
            ' The versions are compared as strings, so an online "1.01" against "1.00" offers the
            ' new-version prompt.
            If Online_CT_Version > CT_VERSION Then
                Dim ret As MsgBoxResult
                ret = MsgBox(My.Resources.New_Version, MsgBoxStyle.YesNo)
                If ret = MsgBoxResult.Yes Then
                    Process.Start("http://www.shop.example/index.php?vw_type=artikel&vw_id=23672")
                End If
            Else
                MsgBox(My.Resources.Version_OK, MsgBoxStyle.Information)
            End If
        Catch ex As Exception
        End Try

        ' This runs after success or after any exception in the Try block, which is caught without
        ' a message, so the wait cursor is reset either way.
        Me.Cursor = Cursors.Default
    End Sub
End Class
