''' <summary>
''' A display control that shows one selectable parameter as a header, a placeholder value, a unit,
''' an optional extra unit label and an optional minus sign. Assigning Parameter_Main picks the
''' layout for that parameter and applies it through Set_Main, which fetches the localized header
''' text from Get_MainHeaderText. On load, the Click of every nested child control is forwarded to
''' this control's own Click event, so a click anywhere inside counts as a click on the whole
''' display.
''' </summary>
Public Class DisplayLayout_Large

    ''' <summary>
    ''' Chooses the header resource string; SlopeX maps to the Slope text and SlopeY to the Grade
    ''' text.
    ''' </summary>
    Private Enum Header_e
        Empty
        Speed
        Distance
        SlopeX
        SlopeY
        Voltage
        LocoSteps
        LocoAddress

    End Enum

    ''' <summary>
    ''' Empty and any unlisted value give an empty header.
    ''' </summary>
    Private Function Get_MainHeaderText(ByVal Header As Header_e) As String

        Select Case Header

            Case Header_e.Speed
                Return My.Resources.Resources.Header_Speed
            Case Header_e.Distance
                Return My.Resources.Resources.Header_Distance
            Case Header_e.SlopeX
                Return My.Resources.Resources.Header_Slope
            Case Header_e.SlopeY
                Return My.Resources.Resources.Header_Grade
            Case Header_e.Voltage
                Return My.Resources.Resources.Header_Voltage
            Case Header_e.LocoSteps
                Return My.Resources.Resources.Header_LocoStep
            Case Header_e.LocoAddress
                Return My.Resources.Resources.Header_LocoAddress
            Case Else
                Return ""
        End Select

    End Function

    ''' <summary>
    ''' Every part is set on each call. LeftBorder defaults to 0, so a caller that omits it clears a
    ''' border left by an earlier parameter. isSign True shows "-" at width 9; False collapses the
    ''' sign label to width 0 so it takes no space.
    ''' </summary>
    Private Sub Set_Main(ByVal Header As Header_e, ByVal Value As String, ByVal LeftSize As Integer, ByVal Unit As String, ByVal UnitExtra As String, Optional ByVal LeftBorder As Integer = 0, Optional ByVal isSign As Boolean = False)
        l_Header.Text = Get_MainHeaderText(Header)
        l_Value.Text = Value
        p_Right.Width = LeftSize
        l_Unit.Text = Unit
        l_Unit_Extra.Text = UnitExtra
        p_Border_Left.Width = LeftBorder
        If Not isSign Then
            l_Sign.Width = 0
            l_Sign.Text = ""
        Else
            l_Sign.Width = 9
            l_Sign.Text = "-"
        End If
    End Sub

    ''' <summary>
    ''' Walks the tree depth-first: nested children get their handler before the control passed in.
    ''' </summary>
    Private Sub Add_Control_Handler(ByVal Control As Control)
        For Each Control_In As Control In Control.Controls
            Add_Control_Handler(Control_In)
        Next

        AddHandler Control.Click, AddressOf Control_Click
    End Sub

    ''' <summary>
    ''' Re-raises the click through OnClick with the same arguments, so Click subscribers see this
    ''' control as the sender.
    ''' </summary>
    Private Sub Control_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.OnClick(e)
    End Sub

    Private Sub DisplayLayout_Large_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Only the top level is looped here; Add_Control_Handler reaches deeper children. This
        ' control itself is not subscribed, because its own clicks already raise Click.
        For Each Control As Control In Me.Controls
            Add_Control_Handler(Control)
        Next
    End Sub

    ''' <summary>
    ''' The layout is applied only when the setter runs, so the default EMPTY value draws nothing by
    ''' itself.
    ''' </summary>
    Private _Parameter_Main As DisplayPage.ParameterType_e = DisplayPage.ParameterType_e.EMPTY
    Public Property Parameter_Main() As DisplayPage.ParameterType_e
        Get
            Return _Parameter_Main
        End Get
        Set(ByVal Value As DisplayPage.ParameterType_e)
            ' Values at or above _End_ are stored as EMPTY. A value below _End_ that matches no
            ' case is stored but leaves the layout unchanged.
            If Value < DisplayPage.ParameterType_e._End_ Then _Parameter_Main = Value Else _Parameter_Main = DisplayPage.ParameterType_e.EMPTY
            Select Case _Parameter_Main
                Case DisplayPage.ParameterType_e.EMPTY
                    ' Blanks all texts, sets the p_Right and left-border widths to 0 and hides the
                    ' sign.
                    Set_Main(Header_e.Empty, "", 0, "", "")
                Case DisplayPage.ParameterType_e.SPEED_CMS
                    ' Speed layouts use width 35 for p_Right; metre and foot distances use 9, and
                    ' the H0 distances use 21.
                    Set_Main(Header_e.Speed, "0,0", 35, "cm/s", "")
                Case DisplayPage.ParameterType_e.SPEED_MS
                    Set_Main(Header_e.Speed, "0,0", 35, "m/s", "")
                Case DisplayPage.ParameterType_e.SPEED_IPS
                    Set_Main(Header_e.Speed, "0,0", 35, "in/s", "")
                Case DisplayPage.ParameterType_e.SPEED_FPS
                    Set_Main(Header_e.Speed, "0,0", 35, "ft/s", "")
                Case DisplayPage.ParameterType_e.SPEED_KMH_H0
                    Set_Main(Header_e.Speed, "0,0", 35, "km/h", "H0")
                Case DisplayPage.ParameterType_e.SPEED_MPH_H0
                    Set_Main(Header_e.Speed, "0,0", 35, "mph", "H0")
                Case DisplayPage.ParameterType_e.DISTANCE_M
                    Set_Main(Header_e.Distance, "00,00", 9, "m", "")
                Case DisplayPage.ParameterType_e.DISTANCE_FT
                    Set_Main(Header_e.Distance, "00,00", 9, "ft", "")
                Case DisplayPage.ParameterType_e.DISTANCE_H0_KM
                    Set_Main(Header_e.Distance, "00,00", 21, "km", "H0")
                Case DisplayPage.ParameterType_e.DISTANCE_H0_MIL
                    Set_Main(Header_e.Distance, "00,00", 21, "mil", "H0")
                Case DisplayPage.ParameterType_e.SLOPEX
                    ' Slopes add a border of 6 and show the sign label.
                    Set_Main(Header_e.SlopeX, "00,0", 9, "%", "", 6, True)
                Case DisplayPage.ParameterType_e.SLOPEY
                    Set_Main(Header_e.SlopeY, "00,0", 9, "%", "", 6, True)
                Case DisplayPage.ParameterType_e.VOLTAGE
                    Set_Main(Header_e.Voltage, "00,0", 9, "V", "")
                Case DisplayPage.ParameterType_e.LOKLVL
                    ' The loco layouts have no unit and a p_Right width of 0; only LOKLVL shows
                    ' the sign.
                    Set_Main(Header_e.LocoSteps, "  0", 0, "", "", 6, True)
                Case DisplayPage.ParameterType_e.LOKADDR
                    Set_Main(Header_e.LocoAddress, "  0", 0, "", "", 6)
            End Select
        End Set
    End Property
End Class
