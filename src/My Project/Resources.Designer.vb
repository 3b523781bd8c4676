Option Strict On
Option Explicit On

Namespace My.Resources

    ''' <summary>The program's images, read from Resources.resx.</summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("VoiceKeyer.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property ProgramLogo() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ProgramLogo"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property exit_gray() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("exit_gray"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property exit_red() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("exit_red"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property speaker_green() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("speaker_green"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property speaker_red() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("speaker_red"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property repeat_green() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("repeat_green"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property repeat_red() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("repeat_red"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property pencil_orange() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("pencil_orange"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property tools_orange() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("tools_orange"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property help_olive() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("help_olive"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property info_blue() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("info_blue"), Global.System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property minimize_gray() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("minimize_gray"), Global.System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
