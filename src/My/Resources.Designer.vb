Option Strict On
Option Explicit On


Namespace My.Resources
    
    ''' <summary>
    ''' Strongly typed access to the project's resources (My/Resources.resx).
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Doctor.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property
        
        ''' <summary>
        ''' Splash's picture; a blank placeholder stands in for the missing art.
        ''' </summary>
        Friend ReadOnly Property medical_instrument() As Global.System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("medical_instrument"), Global.System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
