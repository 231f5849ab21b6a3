' Stand-in for the browser engine behind Mono's WebBrowser control, which this machine lacks.
' With MONO_BROWSER_ENGINE=webkit, Mono loads this assembly (mono-webkit) and makes its class
' Mono.WebKit.WebBrowser. Navigation.Go fetches the page over HTTP and, after Navigate has
' returned, raises LoadStarted, LoadCommited and LoadFinished on the UI thread. The document gives
' the page's address and its text; nothing is rendered.
Imports System.Reflection
Imports System.Runtime.Remoting.Activation
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Proxies
Imports System.Runtime.Remoting.Services
Imports System.Threading
Imports Mono.WebBrowser
Imports Mono.WebBrowser.DOM

Namespace Mono.WebKit

    ' Visual Basic can't declare an event whose delegate returns a value, as IWebBrowser's
    ' CreateNewWindow does, so no Visual Basic class can implement IWebBrowser itself. Creating
    ' this class gives a proxy that is an IWebBrowser and hands each call on to an Engine.
    <Forwards()> Public Class WebBrowser
        Inherits ContextBoundObject
    End Class

    <AttributeUsage(AttributeTargets.Class)> Public Class ForwardsAttribute
        Inherits ProxyAttribute

        Public Overrides Function CreateInstance(ByVal serverType As Type) As MarshalByRefObject
            Return New Forwarder(GetType(IWebBrowser), New Engine).GetTransparentProxy()
        End Function
    End Class

    ' Calls a member of an interface as the target's member of the same name and parameters.
    ' A member that the target lacks is one that nothing here calls: it throws.
    Public Class Forwarder
        Inherits RealProxy

        Private ReadOnly target As Object

        Public Sub New(ByVal face As Type, ByVal target As Object)
            MyBase.New(face)
            Me.target = target
        End Sub

        Public Overrides Function Invoke(ByVal msg As IMessage) As IMessage
            If TypeOf msg Is IConstructionCallMessage Then
                Return EnterpriseServicesHelper.CreateConstructionReturnMessage(msg, GetTransparentProxy())
            End If
            Dim c As IMethodCallMessage = msg
            Dim m As MethodInfo = target.GetType().GetMethod(c.MethodName, c.MethodSignature)
            If m Is Nothing Then Return New ReturnMessage(New NotImplementedException(GetProxiedType().Name & "." & c.MethodName), c)
            Try
                Return New ReturnMessage(m.Invoke(target, c.Args), Nothing, 0, c.LogicalCallContext, c)
            Catch ex As TargetInvocationException
                Return New ReturnMessage(ex.InnerException, c)
            End Try
        End Function
    End Class

    ' The members of IWebBrowser, INavigation, IDocument and IElement that Mono's WebBrowser calls.
    Public Class Engine
        Private page As String
        Private address As String

        Public Function Load(ByVal handle As IntPtr, ByVal width As Integer, ByVal height As Integer) As Boolean
            Return True
        End Function

        Public Sub Go(ByVal url As String)
            SynchronizationContext.Current.Post(AddressOf Fetch, url)
        End Sub

        Private Sub Fetch(ByVal url As Object)
            RaiseEvent LoadStarted(Me, New LoadStartedEventArgs(url, ""))
            address = url
            Try
                page = New System.Net.WebClient().DownloadString(address)
            Catch ex As System.Net.WebException
                ' A page that can't be fetched loads as an empty one.
                page = ""
            End Try
            RaiseEvent LoadCommited(Me, New LoadCommitedEventArgs(url))
            RaiseEvent LoadFinished(Me, New LoadFinishedEventArgs(url))
        End Sub

        Public ReadOnly Property Navigation As INavigation
            Get
                Return New Forwarder(GetType(INavigation), Me).GetTransparentProxy()
            End Get
        End Property

        Public ReadOnly Property Document As IDocument
            Get
                If address Is Nothing Then Return Nothing
                Return New Forwarder(GetType(IDocument), Me).GetTransparentProxy()
            End Get
        End Property

        Public ReadOnly Property DocumentElement As IElement
            Get
                Return New Forwarder(GetType(IElement), Me).GetTransparentProxy()
            End Get
        End Property

        Public ReadOnly Property Url As String
            Get
                Return address
            End Get
        End Property

        Public ReadOnly Property OuterHTML As String
            Get
                Return page
            End Get
        End Property

        ' Nothing to stop, draw again, focus or free. Mono's WebBrowser reloads to repaint.
        Public Sub [Stop]()
        End Sub
        Public Sub Reload(ByVal options As ReloadOption)
        End Sub
        Public Sub Activate()
        End Sub
        Public Sub Deactivate()
        End Sub
        Public Sub Resize(ByVal width As Integer, ByVal height As Integer)
        End Sub
        Public Sub FocusOut()
        End Sub
        Public Sub Shutdown()
        End Sub

        Public Event LoadStarted As LoadStartedEventHandler
        Public Event LoadCommited As LoadCommitedEventHandler
        Public Event LoadFinished As LoadFinishedEventHandler
        ' Mono's WebBrowser listens to these too; the page never raises them.
        Public Event MouseClick As NodeEventHandler
        Public Event Focus As EventHandler
        Public Event ProgressChanged As ProgressChangedEventHandler
        Public Event Alert As AlertEventHandler
        Public Event StatusChanged As StatusChangedEventHandler
        Public Event SecurityChanged As SecurityChangedEventHandler
        Public Event ContextMenuShown As ContextMenuEventHandler
        Public Sub add_CreateNewWindow(ByVal handler As CreateNewWindowEventHandler)
        End Sub
    End Class
End Namespace
