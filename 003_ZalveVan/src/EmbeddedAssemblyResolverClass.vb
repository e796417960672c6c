''' <summary>
''' Hooks the embedded-assembly resolver into AppDomain.AssemblyResolve for as long as the instance
''' is undisposed.
''' </summary>
Public Class EmbeddedAssemblyResolverClass
    Implements IDisposable

    ' Property
    ' --------
    Private c_Initialized As Boolean = False
    Public ReadOnly Property Initialized() As Boolean
        Get
            Return Me.c_Initialized
        End Get
    End Property

    ' Event Declarations
    Public Event Initilized()
    Public Event Uninitilized()

    ' Methods / Functions
    ' -------------------
    Public Sub New()
        Try
            ' Always False inside New, so each instance adds one more registration. Initilized is
            ' raised before any caller can subscribe.
            If Me.Initialized = False Then
                ' AddHandler
                AddHandler AppDomain.CurrentDomain.AssemblyResolve, AddressOf EmbeddedAssemblyResolverModule.ResolveAppDomainAssemblies
                Me.c_Initialized = True
                RaiseEvent Initilized()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#Region "ResourceDispose"
    'This code added by Visual Basic to correctly implement the disposable pattern.
    Private disposedValue As Boolean
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            ' The handler is removed only on an explicit Dispose. With no finalizer, an undisposed
            ' instance leaves it registered.
            If disposing Then
                ' RemoveHandler
                RemoveHandler AppDomain.CurrentDomain.AssemblyResolve, AddressOf EmbeddedAssemblyResolverModule.ResolveAppDomainAssemblies
                Me.c_Initialized = False
                RaiseEvent Uninitilized()
            End If
        End If
        Me.disposedValue = True
    End Sub
    ' IDisposable
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code. Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
    End Sub
#End Region

End Class
