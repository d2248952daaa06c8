Namespace My.Resources

    'The project's resources: the images of the toolbars and the Observer's diagrams, and the
    'command templates that XISCKER_Programmer fills in.
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("XISCKER_IDE.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property About() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("About", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Altera() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Altera", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Xilinx() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Xilinx", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Connect() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Connect", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Disconnect() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Disconnect", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Capture() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Capture", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Pause() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Pause", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Log() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Log", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Refresh() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Refresh", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property CISCKER_Observer() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("CISCKER_Observer", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property RISCKER_Observer() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("RISCKER_Observer", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property AlteraCompile() As String
            Get
                Return ResourceManager.GetString("AlteraCompile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property AlteraUpDateMif() As String
            Get
                Return ResourceManager.GetString("AlteraUpDateMif", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property XilinxCompile() As String
            Get
                Return ResourceManager.GetString("XilinxCompile", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property Xilinxprgm() As String
            Get
                Return ResourceManager.GetString("Xilinxprgm", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
