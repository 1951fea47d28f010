''' <summary>
''' Shows up to six parameters as pairs of caption and value labels. Each Parameter_n property
''' range-checks a DisplayPage.ParameterType_e, stores it in its own backing field and passes the
''' stored value to Set_Parameter together with its label pair. Set_Parameter picks the caption
''' through Get_LabelText and writes a placeholder value whose unit and digit layout match the
''' chosen type. Header_e reduces the many unit-specific parameter types to a few shared captions.
''' The six slots keep no shared state, so they can be set in any order, and the labels change only
''' when a property is assigned.
''' </summary>
Public Class DisplayLayout_Small

#Region "Local Types"
    ''' <summary>
    ''' All six speed types map to Speed and all five distance types map to Distance, so a caption
    ''' names the quantity and the value text carries the unit. Empty is fixed at 0, and the members
    ''' after it count up from there.
    ''' </summary>
    Private Enum Header_e
        Empty = 0
        Speed
        Distance
        SlopeX
        SlopeY
        Voltage
        LocoSteps
        LocoAddress
    End Enum
#End Region

#Region "Local Functions"

    ''' <summary>
    ''' Returns the caption resource for a header. Empty and any value without a Case give an empty
    ''' string, which blanks the caption.
    ''' </summary>
    Private Function Get_LabelText( _
            ByVal Header As Header_e _
            ) As String
        Select Case Header
            Case Header_e.Speed
                Return My.Resources.Label_Speed
            Case Header_e.Distance
                Return My.Resources.Label_Distance
            Case Header_e.SlopeX
                Return My.Resources.Label_Slope
            Case Header_e.SlopeY
                Return My.Resources.Label_Grade
            Case Header_e.Voltage
                Return My.Resources.Label_Voltage
            Case Header_e.LocoSteps
                Return My.Resources.Label_LocoStep
            Case Header_e.LocoAddress
                Return My.Resources.Label_LocoAddress
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' The label controls are reference types, so both are updated in place whether they are passed
    ''' ByRef or ByVal. A type with no Case here leaves both texts as they were. The placeholders
    ''' are fixed literals that use a comma as the decimal separator, and they are not formatted
    ''' from the current culture.
    ''' </summary>
    Private Sub Set_Parameter( _
            ByVal Type As DisplayPage.ParameterType_e, _
            ByRef Label As Label, _
            ByVal Value As Label _
            )
        Select Case Type
            ' EMPTY clears both the caption and the value, which leaves the slot visibly blank.
            Case DisplayPage.ParameterType_e.EMPTY
                Label.Text = ""
                Value.Text = ""
            ' The number of digits in each placeholder shows how precise the unit is: cm/s shows
            ' one decimal and m/s shows two, for example "0,00 m/s".
            Case DisplayPage.ParameterType_e.SPEED_CMS
                Label.Text = Get_LabelText(Header_e.Speed)
                Value.Text = "0,0 cm/s"
            Case DisplayPage.ParameterType_e.SPEED_MS
                Label.Text = Get_LabelText(Header_e.Speed)
                Value.Text = "0,00 m/s"
            Case DisplayPage.ParameterType_e.SPEED_IPS
                Label.Text = Get_LabelText(Header_e.Speed)
                Value.Text = "0,0 in/s"
            Case DisplayPage.ParameterType_e.SPEED_FPS
                Label.Text = Get_LabelText(Header_e.Speed)
                Value.Text = "0,0 ft/s"
            Case DisplayPage.ParameterType_e.SPEED_KMH_H0
                Label.Text = Get_LabelText(Header_e.Speed)
                Value.Text = "0,0 km/h"
            Case DisplayPage.ParameterType_e.SPEED_MPH_H0
                Label.Text = Get_LabelText(Header_e.Speed)
                Value.Text = "0,0 mph"
            ' Distance in cm is shown as a whole number, while m, ft, km and mil show two
            ' decimals.
            Case DisplayPage.ParameterType_e.DISTANCE_CM
                Label.Text = Get_LabelText(Header_e.Distance)
                Value.Text = "0 cm"
            Case DisplayPage.ParameterType_e.DISTANCE_M
                Label.Text = Get_LabelText(Header_e.Distance)
                Value.Text = "0,00 m"
            Case DisplayPage.ParameterType_e.DISTANCE_FT
                Label.Text = Get_LabelText(Header_e.Distance)
                Value.Text = "0,00 ft"
            Case DisplayPage.ParameterType_e.DISTANCE_H0_KM
                Label.Text = Get_LabelText(Header_e.Distance)
                Value.Text = "0,00 km"
            Case DisplayPage.ParameterType_e.DISTANCE_H0_MIL
                Label.Text = Get_LabelText(Header_e.Distance)
                Value.Text = "0,00 mil"
            ' Slope, grade and voltage reserve two integer digits and one decimal, as in "00,0 %".
            Case DisplayPage.ParameterType_e.SLOPEX
                Label.Text = Get_LabelText(Header_e.SlopeX)
                Value.Text = "00,0 %"
            Case DisplayPage.ParameterType_e.SLOPEY
                Label.Text = Get_LabelText(Header_e.SlopeY)
                Value.Text = "00,0 %"
            Case DisplayPage.ParameterType_e.VOLTAGE
                Label.Text = Get_LabelText(Header_e.Voltage)
                Value.Text = "00,0 V"
            ' Loco step and loco address are whole numbers, so the placeholder is a single "0".
            Case DisplayPage.ParameterType_e.LOKLVL
                Label.Text = Get_LabelText(Header_e.LocoSteps)
                Value.Text = "0"
            Case DisplayPage.ParameterType_e.LOKADDR
                Label.Text = Get_LabelText(Header_e.LocoAddress)
                Value.Text = "0"
        End Select
    End Sub

#End Region

#Region "Public Members"

    ''' <summary>
    ''' Starts as EMPTY. Until the setter runs, the label pair keeps whatever text it already had.
    ''' </summary>
    Private _Parameter_1 As DisplayPage.ParameterType_e = DisplayPage.ParameterType_e.EMPTY
    Public Property Parameter_1() As DisplayPage.ParameterType_e
        Get
            Return _Parameter_1
        End Get
        Set(ByVal value As DisplayPage.ParameterType_e)
            ' Any value below _End_ is kept. _End_ itself, or anything above it, is stored as
            ' EMPTY, so assigning _End_ blanks slot 1.
            If value < DisplayPage.ParameterType_e._End_ Then
                _Parameter_1 = value
            Else
                _Parameter_1 = DisplayPage.ParameterType_e.EMPTY
            End If
            ' Passes the stored field rather than value, so a replaced value shows as blank. The
            ' labels are rewritten on every assignment, even when the value has not changed.
            Set_Parameter(_Parameter_1, l_Label1, l_Value1)
        End Set
    End Property

    Private _Parameter_2 As DisplayPage.ParameterType_e = DisplayPage.ParameterType_e.EMPTY
    ''' <summary>
    ''' Works the same way as Parameter_1 but drives the second label pair.
    ''' </summary>
    Public Property Parameter_2() As DisplayPage.ParameterType_e
        Get
            Return _Parameter_2
        End Get
        Set(ByVal value As DisplayPage.ParameterType_e)
            If value < DisplayPage.ParameterType_e._End_ Then
                _Parameter_2 = value
            Else
                _Parameter_2 = DisplayPage.ParameterType_e.EMPTY
            End If
            Set_Parameter(_Parameter_2, l_Label2, l_Value2)
        End Set
    End Property

    Private _Parameter_3 As DisplayPage.ParameterType_e = DisplayPage.ParameterType_e.EMPTY
    ''' <summary>
    ''' Works the same way as Parameter_1 but drives the third label pair.
    ''' </summary>
    Public Property Parameter_3() As DisplayPage.ParameterType_e
        Get
            Return _Parameter_3
        End Get
        Set(ByVal value As DisplayPage.ParameterType_e)
            If value < DisplayPage.ParameterType_e._End_ Then
                _Parameter_3 = value
            Else
                _Parameter_3 = DisplayPage.ParameterType_e.EMPTY
            End If
            Set_Parameter(_Parameter_3, l_Label3, l_Value3)
        End Set
    End Property

    Private _Parameter_4 As DisplayPage.ParameterType_e = DisplayPage.ParameterType_e.EMPTY
    ''' <summary>
    ''' Works the same way as Parameter_1 but drives the fourth label pair.
    ''' </summary>
    Public Property Parameter_4() As DisplayPage.ParameterType_e
        Get
            Return _Parameter_4
        End Get
        Set(ByVal value As DisplayPage.ParameterType_e)
            If value < DisplayPage.ParameterType_e._End_ Then
                _Parameter_4 = value
            Else
                _Parameter_4 = DisplayPage.ParameterType_e.EMPTY
            End If
            Set_Parameter(_Parameter_4, l_Label4, l_Value4)
        End Set
    End Property

    Private _Parameter_5 As DisplayPage.ParameterType_e = DisplayPage.ParameterType_e.EMPTY
    ''' <summary>
    ''' Works the same way as Parameter_1 but drives the fifth label pair.
    ''' </summary>
    Public Property Parameter_5() As DisplayPage.ParameterType_e
        Get
            Return _Parameter_5
        End Get
        Set(ByVal value As DisplayPage.ParameterType_e)
            If value < DisplayPage.ParameterType_e._End_ Then
                _Parameter_5 = value
            Else
                _Parameter_5 = DisplayPage.ParameterType_e.EMPTY
            End If
            Set_Parameter(_Parameter_5, l_Label5, l_Value5)
        End Set
    End Property

    Private _Parameter_6 As DisplayPage.ParameterType_e = DisplayPage.ParameterType_e.EMPTY
    ''' <summary>
    ''' Works the same way as Parameter_1 but drives the sixth and last label pair.
    ''' </summary>
    Public Property Parameter_6() As DisplayPage.ParameterType_e
        Get
            Return _Parameter_6
        End Get
        Set(ByVal value As DisplayPage.ParameterType_e)
            If value < DisplayPage.ParameterType_e._End_ Then
                _Parameter_6 = value
            Else
                _Parameter_6 = DisplayPage.ParameterType_e.EMPTY
            End If
            ' Runs after the range check, so the sixth pair always shows a valid type or blank.
            Set_Parameter(_Parameter_6, l_Label6, l_Value6)
        End Set
    End Property

#End Region


End Class
