' A plain stand-in for the browser engine that Mono's WebBrowser loads, not a renderer: it shows
' nothing and runs no script. With MONO_BROWSER_ENGINE=webkit, Mono.WebBrowser.Manager loads the
' assembly mono-webkit, creates "Mono.WebKit.WebBrowser" and casts it to IWebBrowser.
'
' Visual Basic cannot declare IWebBrowser's CreateNewWindow event (its handler type returns a
' value), so no class here implements that interface. Instead a Relay (a RealProxy) answers for it:
' it passes each interface call on to the member of the same name and signature of a plain class
' (Engine.vb, Dom.vb). The DOM interfaces are answered the same way, so those classes hold only the
' members that do something; any other call does nothing and gives Nothing (or 0/False).
Imports System.Reflection
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Activation
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Proxies
Imports System.Runtime.Remoting.Services

Namespace Mono.WebKit

    ''' <summary>The type Mono creates; what it gets is a Relay for a new Engine.</summary>
    <Relay>
    Public Class WebBrowser
        Inherits ContextBoundObject
    End Class

    <AttributeUsage(AttributeTargets.Class)>
    Public Class RelayAttribute
        Inherits ProxyAttribute

        Public Overrides Function CreateInstance(serverType As Type) As MarshalByRefObject
            Return DirectCast(New Relay(New Engine, GetType(IWebBrowser), serverType).GetTransparentProxy(), MarshalByRefObject)
        End Function
    End Class

    ''' <summary>Stands as the interface Face and calls Target's members of the same name.</summary>
    Friend Class Relay
        Inherits RealProxy
        Implements IRemotingTypeInfo

        Private ReadOnly Target As Object
        Private ReadOnly Face As Type

        Public Sub New(target As Object, face As Type, Optional serverType As Type = Nothing)
            MyBase.New(If(serverType, face))
            Me.Target = target
            Me.Face = face
        End Sub

        Public Shared Function Wrap(Of T)(target As Object) As T
            Return DirectCast(New Relay(target, GetType(T)).GetTransparentProxy(), T)
        End Function

        Public Overrides Function Invoke(msg As IMessage) As IMessage
            If TypeOf msg Is IConstructionCallMessage Then
                Return EnterpriseServicesHelper.CreateConstructionReturnMessage(DirectCast(msg, IConstructionCallMessage), DirectCast(GetTransparentProxy(), MarshalByRefObject))
            End If
            Dim c = DirectCast(msg, IMethodCallMessage)
            Dim member = Target.GetType().GetMethod(c.MethodName, DirectCast(c.MethodSignature, Type()))
            Dim result As Object = Nothing
            Try
                If c.MethodName = "Equals" Then
                    result = c.Args(0) Is GetTransparentProxy()
                ElseIf member IsNot Nothing Then
                    result = member.Invoke(Target, c.Args)
                Else
                    Dim t = DirectCast(c.MethodBase, MethodInfo).ReturnType
                    If t.IsValueType AndAlso t IsNot GetType(Void) Then result = Activator.CreateInstance(t)
                End If
            Catch ex As TargetInvocationException
                Return New ReturnMessage(ex.InnerException, c)
            End Try
            Return New ReturnMessage(result, Nothing, 0, c.LogicalCallContext, c)
        End Function

        Public Function CanCastTo(toType As Type, o As Object) As Boolean Implements IRemotingTypeInfo.CanCastTo
            Return toType.IsAssignableFrom(Face)
        End Function

        Public Property TypeName As String Implements IRemotingTypeInfo.TypeName
    End Class

End Namespace
