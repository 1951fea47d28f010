Namespace My.Resources

    ''' <summary>
    ''' Typed access to My Project/Resources.resx, as My.Resources.X and My.Resources.Resources.X.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("MW_ConfigTool.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Connected() As String
            Get
                Return ResourceManager.GetString("Connected")
            End Get
        End Property

        Friend ReadOnly Property Disconnected() As String
            Get
                Return ResourceManager.GetString("Disconnected")
            End Get
        End Property

        Friend ReadOnly Property Manual_Connect() As String
            Get
                Return ResourceManager.GetString("Manual_Connect")
            End Get
        End Property

        Friend ReadOnly Property New_Version() As String
            Get
                Return ResourceManager.GetString("New_Version")
            End Get
        End Property

        Friend ReadOnly Property Version_OK() As String
            Get
                Return ResourceManager.GetString("Version_OK")
            End Get
        End Property

        Friend ReadOnly Property FactoryReset() As String
            Get
                Return ResourceManager.GetString("FactoryReset")
            End Get
        End Property

        Friend ReadOnly Property Value() As String
            Get
                Return ResourceManager.GetString("Value")
            End Get
        End Property

        Friend ReadOnly Property Header_Speed() As String
            Get
                Return ResourceManager.GetString("Header_Speed")
            End Get
        End Property

        Friend ReadOnly Property Header_Distance() As String
            Get
                Return ResourceManager.GetString("Header_Distance")
            End Get
        End Property

        Friend ReadOnly Property Header_Slope() As String
            Get
                Return ResourceManager.GetString("Header_Slope")
            End Get
        End Property

        Friend ReadOnly Property Header_Grade() As String
            Get
                Return ResourceManager.GetString("Header_Grade")
            End Get
        End Property

        Friend ReadOnly Property Header_Voltage() As String
            Get
                Return ResourceManager.GetString("Header_Voltage")
            End Get
        End Property

        Friend ReadOnly Property Header_LocoStep() As String
            Get
                Return ResourceManager.GetString("Header_LocoStep")
            End Get
        End Property

        Friend ReadOnly Property Header_LocoAddress() As String
            Get
                Return ResourceManager.GetString("Header_LocoAddress")
            End Get
        End Property

        Friend ReadOnly Property Label_Speed() As String
            Get
                Return ResourceManager.GetString("Label_Speed")
            End Get
        End Property

        Friend ReadOnly Property Label_Distance() As String
            Get
                Return ResourceManager.GetString("Label_Distance")
            End Get
        End Property

        Friend ReadOnly Property Label_Slope() As String
            Get
                Return ResourceManager.GetString("Label_Slope")
            End Get
        End Property

        Friend ReadOnly Property Label_Grade() As String
            Get
                Return ResourceManager.GetString("Label_Grade")
            End Get
        End Property

        Friend ReadOnly Property Label_Voltage() As String
            Get
                Return ResourceManager.GetString("Label_Voltage")
            End Get
        End Property

        Friend ReadOnly Property Label_LocoStep() As String
            Get
                Return ResourceManager.GetString("Label_LocoStep")
            End Get
        End Property

        Friend ReadOnly Property Label_LocoAddress() As String
            Get
                Return ResourceManager.GetString("Label_LocoAddress")
            End Get
        End Property

        Friend ReadOnly Property SOLDERA_transparent() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SOLDERA_transparent"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
