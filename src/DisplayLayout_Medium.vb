''' <summary>
''' A user control that shows one main reading and one smaller sub reading, each chosen by a
''' DisplayPage.ParameterType_e value. Setting Parameter_Main or Parameter_Sub clamps the value,
''' then picks a Header_e and placeholder text. Set_Main or Set_Sub turns that Header_e into
''' resource text and writes it to the labels. Set_Main also sizes the right panel, left border and
''' sign label. On Load, every child control's Click is forwarded to this control's own Click event.
''' </summary>
Public Class DisplayLayout_Medium

    ''' <summary>
    ''' Empty has no Case in either text lookup, so it falls through to Case Else and yields an
    ''' empty header and label.
    ''' </summary>
    Private Enum Header_e
        Empty = 0
        Speed = 1
        Distance = 2
        SlopeX = 3
        SlopeY = 4
        Voltage = 5
        LocoSteps = 6
        LocoAddress = 7

    End Enum

    ''' <summary>
    ''' Maps each Header_e to its main header resource string, with SlopeX giving Header_Slope and
    ''' SlopeY giving Header_Grade. A new Header_e member needs a Case here and in Get_SubLabelText,
    ''' or both texts come out empty.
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
    ''' Mirrors Get_MainHeaderText case for case, but reads the Label_ resources used by the smaller
    ''' sub line.
    ''' </summary>
    Private Function Get_SubLabelText(ByVal Header As Header_e) As String
        Select Case Header
            Case Header_e.Speed
                Return My.Resources.Resources.Label_Speed
            Case Header_e.Distance
                Return My.Resources.Resources.Label_Distance
            Case Header_e.SlopeX
                Return My.Resources.Resources.Label_Slope
            Case Header_e.SlopeY
                Return My.Resources.Resources.Label_Grade
            Case Header_e.Voltage
                Return My.Resources.Resources.Label_Voltage
            Case Header_e.LocoSteps
                Return My.Resources.Resources.Label_LocoStep
            Case Header_e.LocoAddress
                Return My.Resources.Resources.Label_LocoAddress
            Case Else
                Return ""
        End Select
    End Function


    ''' <summary>
    ''' Writes one full main layout at once, so the previous parameter's unit, border or sign never
    ''' survives a change. LeftSize sets the width of p_Right and LeftBorder sets the width of
    ''' p_Border_Left; both default to zero width when left out.
    ''' </summary>
    Private Sub Set_Main(ByVal Header As Header_e, ByVal Value As String, ByVal LeftSize As Integer, ByVal Unit As String, ByVal UnitExtra As String, Optional ByVal LeftBorder As Integer = 0, Optional ByVal isSign As Boolean = False)
        l_Header.Text = Get_MainHeaderText(Header)
        l_Value.Text = Value
        p_Right.Width = LeftSize
        l_Unit.Text = Unit
        l_Unit_Extra.Text = UnitExtra
        p_Border_Left.Width = LeftBorder
        ' When isSign is True the sign label shows "-", and when it is False it is emptied. Every
        ' call that leaves out isSign therefore shows no sign.
        If Not isSign Then
            l_Sign.Width = 0
            l_Sign.Text = ""
        Else
            l_Sign.Width = 9
            l_Sign.Text = "-"
        End If

    End Sub
    ''' <summary>
    ''' Changes only the sub label and value. The unit is already part of the value string, so the
    ''' sub line has no separate unit label.
    ''' </summary>
    Private Sub Set_Sub(ByVal Header As Header_e, ByVal value As String)
        l_SubLabel.Text = Get_SubLabelText(Header)
        l_SubValue.Text = value
    End Sub

    ''' <summary>
    ''' Walks the control tree depth first, wiring children before the control itself. Controls
    ''' nested at any depth therefore forward their clicks too.
    ''' </summary>
    Private Sub Add_Control_Handler(ByVal Control As Control)
        For Each tmp As Control In Control.Controls
            Add_Control_Handler(tmp)
        Next
        ' A handler is added on each call, so running this twice over the same tree would raise
        ' Click twice per mouse click.
        AddHandler Control.Click, AddressOf Control_Click
    End Sub
    ''' <summary>
    ''' Re-raises a child's click as this control's own Click, so a container sees a click anywhere
    ''' on the display as one event.
    ''' </summary>
    Private Sub Control_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.OnClick(e)
    End Sub
    ''' <summary>
    ''' Only controls present at Load are wired; controls added later do not forward clicks.
    ''' </summary>
    Private Sub DisplayLayout_Medium_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each tmp As Control In Me.Controls
            Add_Control_Handler(tmp)
        Next
    End Sub

    ''' <summary>
    ''' Starts as EMPTY, but the labels keep their designer text until Parameter_Main is first set.
    ''' </summary>
    Private _Parameter_Main As DisplayPage.ParameterType_e = DisplayPage.ParameterType_e.EMPTY
    Public Property Parameter_Main() As DisplayPage.ParameterType_e
        Get
            Return _Parameter_Main
        End Get
        Set(ByVal value As DisplayPage.ParameterType_e)
            ' A value at or above _End_ is stored as EMPTY and clears the display. A value below
            ' _End_ that matches no Case below is still stored, but the labels are left as they
            ' were.
            If value < DisplayPage.ParameterType_e._End_ Then
                _Parameter_Main = value
            Else
                _Parameter_Main = DisplayPage.ParameterType_e.EMPTY
            End If

            Select Case _Parameter_Main
                Case DisplayPage.ParameterType_e.EMPTY
                    Set_Main(Header_e.Empty, "", 0, "", "")

                Case DisplayPage.ParameterType_e.SPEED_CMS
                    ' For example, SPEED_CMS shows the Speed header, "0,0" with unit "cm/s", a
                    ' 35-wide right panel, no extra text, zero border and no sign.
                    Set_Main(Header_e.Speed, "0,0", 35, "cm/s", "")

                Case DisplayPage.ParameterType_e.SPEED_MS
                    Set_Main(Header_e.Speed, "0,00", 35, "m/s", "")

                Case DisplayPage.ParameterType_e.SPEED_IPS
                    Set_Main(Header_e.Speed, "0,0", 35, "in/s", "")

                Case DisplayPage.ParameterType_e.SPEED_FPS
                    Set_Main(Header_e.Speed, "0,0", 35, "ft/s", "")

                Case DisplayPage.ParameterType_e.SPEED_KMH_H0
                    Set_Main(Header_e.Speed, "0,0", 35, "km/h", "H0")

                Case DisplayPage.ParameterType_e.SPEED_MPH_H0
                    Set_Main(Header_e.Speed, "0,0", 35, "mph", "H0")

                Case DisplayPage.ParameterType_e.DISTANCE_CM
                    ' DISTANCE_CM, DISTANCE_M and DISTANCE_FT use a 21-wide right panel. The H0
                    ' distance cases use 35, matching the speed cases that also carry the "H0"
                    ' extra text.
                    Set_Main(Header_e.Distance, "00", 21, "cm", "")

                Case DisplayPage.ParameterType_e.DISTANCE_M
                    Set_Main(Header_e.Distance, "00,00", 21, "m", "")

                Case DisplayPage.ParameterType_e.DISTANCE_FT
                    Set_Main(Header_e.Distance, "00,00", 21, "ft", "")

                Case DisplayPage.ParameterType_e.DISTANCE_H0_KM
                    Set_Main(Header_e.Distance, "00,00", 35, "km", "H0")

                Case DisplayPage.ParameterType_e.DISTANCE_H0_MIL
                    Set_Main(Header_e.Distance, "00,00", 35, "mil", "H0")

                Case DisplayPage.ParameterType_e.SLOPEX
                    ' The slope cases are the only unit-bearing cases that pass isSign True. They
                    ' get a 6-wide left border and a 9-wide "-" label.
                    Set_Main(Header_e.SlopeX, "00,0", 21, "%", "", 6, True)

                Case DisplayPage.ParameterType_e.SLOPEY
                    Set_Main(Header_e.SlopeY, "00,0", 21, "%", "", 6, True)

                Case DisplayPage.ParameterType_e.VOLTAGE
                    Set_Main(Header_e.Voltage, "00,0", 21, "V", "")

                Case DisplayPage.ParameterType_e.LOKLVL
                    ' LOKLVL and LOKADDR set the right panel to zero width and pass no unit.
                    ' LOKLVL shows the sign label, while LOKADDR passes False explicitly and shows
                    ' none.
                    Set_Main(Header_e.LocoSteps, "  0", 0, "", "", 6, True)

                Case DisplayPage.ParameterType_e.LOKADDR
                    Set_Main(Header_e.LocoAddress, "  0", 0, "", "", 6, False)

            End Select
        End Set
    End Property

    ''' <summary>
    ''' Starts as EMPTY like the main parameter and is independent of it, so the main and sub lines
    ''' may show different parameters or the same one.
    ''' </summary>
    Private _Parameter_Sub As DisplayPage.ParameterType_e = DisplayPage.ParameterType_e.EMPTY
    Public Property Parameter_Sub() As DisplayPage.ParameterType_e
        Get
            Return _Parameter_Sub
        End Get
        Set(ByVal value As DisplayPage.ParameterType_e)
            ' Uses the same clamping rule as Parameter_Main: out-of-range values become EMPTY and
            ' blank the sub line.
            If value < DisplayPage.ParameterType_e._End_ Then
                _Parameter_Sub = value
            Else
                _Parameter_Sub = DisplayPage.ParameterType_e.EMPTY
            End If


            Select Case _Parameter_Sub
                Case DisplayPage.ParameterType_e.EMPTY
                    Set_Sub(Header_e.Empty, "")

                Case DisplayPage.ParameterType_e.SPEED_CMS
                    Set_Sub(Header_e.Speed, "0,0 cm/s")

                Case DisplayPage.ParameterType_e.SPEED_MS
                    Set_Sub(Header_e.Speed, "0,00 m/s")

                Case DisplayPage.ParameterType_e.SPEED_IPS
                    Set_Sub(Header_e.Speed, "0,0 in/s")

                Case DisplayPage.ParameterType_e.SPEED_FPS
                    Set_Sub(Header_e.Speed, "0,0 ft/s")

                Case DisplayPage.ParameterType_e.SPEED_KMH_H0
                    ' The sub text for the H0 speed and distance cases carries only the unit, such
                    ' as "0,0 km/h". The "H0" marker appears only on the main line, as its
                    ' UnitExtra.
                    Set_Sub(Header_e.Speed, "0,0 km/h")

                Case DisplayPage.ParameterType_e.SPEED_MPH_H0
                    Set_Sub(Header_e.Speed, "0,0 mph")

                Case DisplayPage.ParameterType_e.DISTANCE_CM
                    ' The leading space in the cm, m and ft distance placeholders is part of the
                    ' value string passed to Set_Sub.
                    Set_Sub(Header_e.Distance, " 0 cm")

                Case DisplayPage.ParameterType_e.DISTANCE_M
                    Set_Sub(Header_e.Distance, " 0,00 m")

                Case DisplayPage.ParameterType_e.DISTANCE_FT
                    Set_Sub(Header_e.Distance, " 0,00 ft")

                Case DisplayPage.ParameterType_e.DISTANCE_H0_KM
                    Set_Sub(Header_e.Distance, "0,00 km")

                Case DisplayPage.ParameterType_e.DISTANCE_H0_MIL
                    Set_Sub(Header_e.Distance, "0,00 mil")

                Case DisplayPage.ParameterType_e.SLOPEX
                    Set_Sub(Header_e.SlopeX, "00,0 %")

                Case DisplayPage.ParameterType_e.SLOPEY
                    Set_Sub(Header_e.SlopeY, "00,0 %")

                Case DisplayPage.ParameterType_e.VOLTAGE
                    Set_Sub(Header_e.Voltage, "00,0 V")

                Case DisplayPage.ParameterType_e.LOKLVL
                    Set_Sub(Header_e.LocoSteps, "  0")

                Case DisplayPage.ParameterType_e.LOKADDR
                    ' LOKLVL and LOKADDR give the same "  0" placeholder and differ only in the
                    ' label text.
                    Set_Sub(Header_e.LocoAddress, "  0")

            End Select
        End Set
    End Property

End Class
