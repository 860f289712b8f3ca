Option Strict On
Option Explicit On

Namespace My.Resources

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("IxteZo.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property crash() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("crash")
            End Get
        End Property

        Friend ReadOnly Property Message() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Message")
            End Get
        End Property

        Friend ReadOnly Property Start() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("Start")
            End Get
        End Property

        Friend ReadOnly Property _Stop() As Global.System.IO.UnmanagedMemoryStream
            Get
                Return ResourceManager.GetStream("_Stop")
            End Get
        End Property
    End Module
End Namespace
