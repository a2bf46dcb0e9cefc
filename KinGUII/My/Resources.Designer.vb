Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>
    '''  The program's resources, read from My/Resources.resx.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("KinGUII.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  The program's logo (a blank placeholder).
        '''</summary>
        Friend ReadOnly Property KinGUII() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("KinGUII"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
