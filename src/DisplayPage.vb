''' <summary>
''' Hosts one of three interchangeable layout controls inside Panel3 and keeps six parameter-type
''' slots, which say which measured quantity each field of that layout shows. Setting
''' Display_Layout_Type replaces the hosted control. Each ParameterType setter then stores its slot
''' and forwards it to whichever layout is present, so the layout must be chosen before the slots
''' are filled. Clicks on the page panels or on the hosted control are raised again as the Click
''' event, carrying this page.
''' </summary>
Public Class DisplayPage

    ''' <summary>
    ''' Carries the page itself, so a listener holding several pages can tell which one was clicked.
    ''' </summary>
    Public Event Click(ByRef Page As DisplayPage)

    ''' <summary>
    ''' This default is only a recorded value, because no layout control exists until the
    ''' Display_Layout_Type setter runs. After the parameterless constructor, DisplayLayout is
    ''' Nothing and the parameter setters forward nothing.
    ''' </summary>
    Private _Display_Layout_Type As DisplayLayout_e = DisplayLayout_e.Medium
    Private _ParameterType1 As ParameterType_e
    Private _ParameterType2 As ParameterType_e
    Private _ParameterType3 As ParameterType_e
    Private _ParameterType4 As ParameterType_e
    Private _ParameterType5 As ParameterType_e
    Private _ParameterType6 As ParameterType_e

    Public Enum DisplayLayout_e
        Empty = 0
        Small = 1
        Medium = 2
        Large = 3
        ''' <summary>
        ''' _End_ sits one past the last layout, and the setter treats any value at or above it as
        ''' invalid and falls back to Empty.
        ''' </summary>
        _End_
    End Enum

    Public Enum ParameterType_e
        EMPTY = 0
        SPEED_CMS = 1
        SPEED_MS = 2
        SPEED_IPS = 3
        SPEED_FPS = 4
        SPEED_KMH_H0 = 5
        SPEED_MPH_H0 = 6
        DISTANCE_CM = 7
        DISTANCE_M = 8
        DISTANCE_FT = 9
        DISTANCE_H0_KM = 10
        DISTANCE_H0_MIL = 11
        SLOPEX = 12
        SLOPEY = 13
        VOLTAGE = 14
        LOKLVL = 15
        LOKADDR = 16
        _End_
    End Enum

    ''' <summary>
    ''' Typed as UserControl so that any of the three layout classes fits; the setters recover the
    ''' concrete class by exact GetType comparison before using its layout-specific properties.
    ''' </summary>
    Private DisplayLayout As UserControl
    Private _ID As Byte

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Layout arrives as a Byte and is converted to DisplayLayout_e on assignment, so a byte such
    ''' as 9 ends up as Empty.
    ''' </summary>
    Public Sub New(ByVal ID As Byte, ByVal Layout As Byte, ByVal Value1 As ParameterType_e, ByVal Value2 As ParameterType_e, ByVal Value3 As ParameterType_e, ByVal Value4 As ParameterType_e, ByVal Value5 As ParameterType_e, ByVal Value6 As ParameterType_e)
        '                       "This call is required by the designer"
        InitializeComponent()

        '                       "Add any initialization after the InitializeComponent() call."
        Me.ID = ID
        Me.Display_Layout_Type = Layout
        ' The layout is set first because the parameter setters only push to the control that
        ' exists at that moment; a layout created later is not given the stored slot values.
        Me.ParameterType1 = Value1
        Me.ParameterType2 = Value2
        Me.ParameterType3 = Value3
        Me.ParameterType4 = Value4
        Me.ParameterType5 = Value5
        Me.ParameterType6 = Value6
    End Sub

    Public Property ID As Byte
        Get
            Return _ID
        End Get
        Set(value As Byte)
            _ID = value
        End Set
    End Property

    Public Property Display_Layout_Type As DisplayLayout_e
        Get
            Return _Display_Layout_Type
        End Get
        Set(value As DisplayLayout_e)
            ' For example, 3 keeps Large, while 4 (the _End_ sentinel) or 200 becomes Empty, which
            ' leaves Panel3 without a layout control.
            If value < DisplayLayout_e._End_ Then
                _Display_Layout_Type = value
            Else
                _Display_Layout_Type = DisplayLayout_e.Empty
            End If

            ' Each case clears Panel3 first, so at most one layout control is hosted; a new
            ' control gets its own Click hookup, but none of the stored parameter types are
            ' reapplied to it.
            Select Case _Display_Layout_Type
                Case DisplayLayout_e.Empty
                    Me.Panel3.Controls.Clear()
                Case DisplayLayout_e.Small
                    Me.Panel3.Controls.Clear()

                    DisplayLayout = New DisplayLayout_Small
                    Me.Panel3.Controls.Add(DisplayLayout)
                    AddHandler DisplayLayout.Click, AddressOf DisplayLayout_Click
                Case DisplayLayout_e.Medium
                    Me.Panel3.Controls.Clear()

                    DisplayLayout = New DisplayLayout_Medium
                    Me.Panel3.Controls.Add(DisplayLayout)
                    AddHandler DisplayLayout.Click, AddressOf DisplayLayout_Click
                Case DisplayLayout_e.Large
                    Me.Panel3.Controls.Clear()

                    DisplayLayout = New DisplayLayout_Large
                    Me.Panel3.Controls.Add(DisplayLayout)
                    AddHandler DisplayLayout.Click, AddressOf DisplayLayout_Click
            End Select
        End Set
    End Property

    Public Property ParameterType1 As ParameterType_e
        Get
            Return _ParameterType1
        End Get
        Set(value As ParameterType_e)
            If value < ParameterType_e._End_ Then
                _ParameterType1 = value
            Else
                _ParameterType1 = ParameterType_e.EMPTY
            End If

            ' DLType stays Nothing when no layout has been created, and then none of the
            ' comparisons match, so only the stored value changes.
            Dim DLType As Type = DisplayLayout?.GetType

            ' Slot 1 is the one field every layout has: Small shows it as Parameter_1, while
            ' Medium and Large show it as their main value.
            If DLType = GetType(DisplayLayout_Small) Then
                DirectCast(DisplayLayout, DisplayLayout_Small).Parameter_1 = value
            ElseIf DLType = GetType(DisplayLayout_Medium) Then
                DirectCast(DisplayLayout, DisplayLayout_Medium).Parameter_Main = value
            ElseIf DLType = GetType(DisplayLayout_Large) Then
                DirectCast(DisplayLayout, DisplayLayout_Large).Parameter_Main = value
            End If
        End Set
    End Property
    Public Property ParameterType2 As ParameterType_e
        Get
            Return _ParameterType2
        End Get
        Set(value As ParameterType_e)
            If value < ParameterType_e._End_ Then
                _ParameterType2 = value
            Else
                _ParameterType2 = ParameterType_e.EMPTY
            End If

            Dim DLType As Type = DisplayLayout?.GetType

            ' Large has no second field, so slot 2 is only stored while Large is shown.
            If DLType = GetType(DisplayLayout_Small) Then
                DirectCast(DisplayLayout, DisplayLayout_Small).Parameter_2 = value
            ElseIf DLType = GetType(DisplayLayout_Medium) Then
                DirectCast(DisplayLayout, DisplayLayout_Medium).Parameter_Sub = value
            End If
        End Set
    End Property

    Public Property ParameterType3 As ParameterType_e
        Get
            Return _ParameterType3
        End Get
        Set(value As ParameterType_e)
            If value < ParameterType_e._End_ Then
                _ParameterType3 = value
            Else
                _ParameterType3 = ParameterType_e.EMPTY
            End If

            Dim DLType As Type = DisplayLayout?.GetType

            ' Slots 3 to 6 exist only on the Small layout; for Medium and Large they are kept in
            ' the fields but not displayed.
            If DLType = GetType(DisplayLayout_Small) Then
                DirectCast(DisplayLayout, DisplayLayout_Small).Parameter_3 = value
            End If
        End Set
    End Property

    Public Property ParameterType4 As ParameterType_e
        Get
            Return _ParameterType4
        End Get
        Set(value As ParameterType_e)
            If value < ParameterType_e._End_ Then
                _ParameterType4 = value
            Else
                _ParameterType4 = ParameterType_e.EMPTY
            End If

            Dim DLType As Type = DisplayLayout?.GetType

            If DLType = GetType(DisplayLayout_Small) Then
                DirectCast(DisplayLayout, DisplayLayout_Small).Parameter_4 = value
            End If
        End Set
    End Property

    Public Property ParameterType5 As ParameterType_e
        Get
            Return _ParameterType5
        End Get
        Set(value As ParameterType_e)
            If value < ParameterType_e._End_ Then
                _ParameterType5 = value
            Else
                _ParameterType5 = ParameterType_e.EMPTY
            End If

            Dim DLType As Type = DisplayLayout?.GetType

            If DLType = GetType(DisplayLayout_Small) Then
                DirectCast(DisplayLayout, DisplayLayout_Small).Parameter_5 = value
            End If
        End Set
    End Property

    Public Property ParameterType6 As ParameterType_e
        Get
            Return _ParameterType6
        End Get
        Set(value As ParameterType_e)
            If value < ParameterType_e._End_ Then
                _ParameterType6 = value
            Else
                _ParameterType6 = ParameterType_e.EMPTY
            End If

            Dim DLType As Type = DisplayLayout?.GetType

            If DLType = GetType(DisplayLayout_Small) Then
                DirectCast(DisplayLayout, DisplayLayout_Small).Parameter_6 = value
            End If
        End Set
    End Property




    ''' <summary>
    ''' The Handles clause covers the three panels, and the layout setter attaches the hosted
    ''' control's Click here as well.
    ''' </summary>
    Private Sub DisplayLayout_Click(sender As Object, e As EventArgs) Handles Panel3.Click, Panel2.Click, Panel1.Click
        RaiseEvent Click(Me)
    End Sub


End Class
