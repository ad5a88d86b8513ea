Option Strict On
Option Explicit On


Namespace My.Resources

    'Strongly-typed resource module for My/Resources.resx; the three images are blank placeholders.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("BugReport.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property explorer_exe_Ico52_ico_Ico1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("explorer_exe_Ico52_ico_Ico1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property explorer_exe_Ico64_ico_Ico1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("explorer_exe_Ico64_ico_Ico1"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property netplwiz_dll_Ico8_ico_Ico1() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("netplwiz_dll_Ico8_ico_Ico1"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
