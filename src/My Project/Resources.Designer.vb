'------------------------------------------------------------------------------
' Strongly typed access to My Project\Resources.resx, as Visual Studio writes it.
'------------------------------------------------------------------------------
Option Strict On
Option Explicit On

Namespace My.Resources

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("ObvaZo.Resources", GetType(Resources).Assembly)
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

        ''' <summary>
        ''' The RTF text on using the Folder Space Explorer.
        ''' </summary>
        Friend ReadOnly Property AboutFolderSpaceExplorer() As String
            Get
                Return ResourceManager.GetString("AboutFolderSpaceExplorer", resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' The junk list's background; the art is not shipped, so it is Nothing and the list stays plain.
        ''' </summary>
        Friend ReadOnly Property body_bg_green() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("body_bg_green", resourceCulture), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
