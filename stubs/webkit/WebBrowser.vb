' Stand-in for the browser engine behind System.Windows.Forms.WebBrowser: Mono's own needs Gecko
' (libgluezilla), which Debian lacks. Mono loads this assembly when MONO_BROWSER_ENGINE=webkit and
' creates Mono.WebKit.WebBrowser as its IWebBrowser. It keeps the document as an HtmlAgilityPack tree,
' answers the DOM calls that the program makes and raises the load events; it paints nothing.
'
' Visual Basic can't declare IWebBrowser's CreateNewWindow event (its delegate returns Boolean), so the
' classes here don't implement Mono's interfaces: Посередник hands each interface call to the member
' of the same name and signature. Other calls throw NotSupportedException; handlers for events that
' are not here are ignored.
Imports System.Reflection
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Activation
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Proxies

Namespace Mono.WebKit

    ''' <summary>What Mono creates: a proxy to a new Браузер.</summary>
    <Посередник.Створення>
    Public Class WebBrowser
        Inherits ContextBoundObject
    End Class

    Friend Class Посередник
        Inherits RealProxy
        Implements IRemotingTypeInfo

        Private ReadOnly Ціль As Object

        Friend Sub New(тип As Type, ціль As Object)
            MyBase.New(тип)
            Me.Ціль = ціль
        End Sub

        ''' <summary>Objects of this assembly go out behind a proxy that casts to any interface.</summary>
        Friend Shared Function Обгорнути(o As Object) As Object
            If o Is Nothing OrElse o.GetType().Assembly IsNot GetType(Посередник).Assembly Then Return o
            Return New Посередник(GetType(MarshalByRefObject), o).GetTransparentProxy()
        End Function

        Private Shared Function Розгорнути(o As Object) As Object
            If o Is Nothing OrElse Not RemotingServices.IsTransparentProxy(o) Then Return o
            Dim p As Посередник = TryCast(RemotingServices.GetRealProxy(o), Посередник)
            Return If(p Is Nothing, o, p.Ціль)
        End Function

        Public Overrides Function Invoke(msg As IMessage) As IMessage
            ' new WebBrowser runs its constructor through the proxy too.
            If TypeOf msg Is IConstructionCallMessage Then Return Services.EnterpriseServicesHelper.CreateConstructionReturnMessage(msg, GetTransparentProxy())
            Dim виклик As IMethodCallMessage = DirectCast(msg, IMethodCallMessage)
            Dim метод As MethodInfo = Ціль.GetType().GetMethod(виклик.MethodName, DirectCast(виклик.MethodSignature, Type()))
            Try
                If метод IsNot Nothing Then
                    Return New ReturnMessage(Обгорнути(метод.Invoke(Ціль, виклик.Args.Select(AddressOf Розгорнути).ToArray())), Nothing, 0, Nothing, виклик)
                ElseIf виклик.MethodName.StartsWith("add_") OrElse виклик.MethodName.StartsWith("remove_") Then
                    Return New ReturnMessage(Nothing, Nothing, 0, Nothing, виклик)
                End If
                Throw New NotSupportedException(виклик.MethodBase.DeclaringType.Name & "." & виклик.MethodName)
            Catch ex As TargetInvocationException
                Return New ReturnMessage(ex.InnerException, виклик)
            Catch ex As System.Exception
                Return New ReturnMessage(ex, виклик)
            End Try
        End Function

        Public Function CanCastTo(fromType As Type, o As Object) As Boolean Implements IRemotingTypeInfo.CanCastTo
            Return True
        End Function
        Public Property TypeName As String Implements IRemotingTypeInfo.TypeName

        <AttributeUsage(AttributeTargets.Class)>
        Friend Class Створення
            Inherits ProxyAttribute
            Public Overrides Function CreateInstance(serverType As Type) As MarshalByRefObject
                Return New Посередник(serverType, New Браузер).GetTransparentProxy()
            End Function
        End Class
    End Class

    ''' <summary>IWebBrowser and INavigation.</summary>
    Friend Class Браузер
        Private Вікно As Windows.Forms.Control
        Friend Док As New HtmlDocument
        Private ReadOnly Документ As New Вузол(Me, Nothing)

        Public Event LoadStarted As LoadStartedEventHandler
        Public Event LoadCommited As LoadCommitedEventHandler
        Public Event LoadFinished As LoadFinishedEventHandler

        Public Function Load(handle As IntPtr, width As Integer, height As Integer) As Boolean
            Вікно = Windows.Forms.Control.FromHandle(handle)
            Док.LoadHtml(ЦілаСторінка(""))
            Return True
        End Function

        ''' <summary>
        ''' Loads html as the new document, then raises the load events after the caller returns; a newer
        ''' document drops them, as a browser stops the load of a page that it leaves.
        ''' </summary>
        Public Sub Render(html As String)
            Dim новий As New HtmlDocument
            новий.LoadHtml(ЦілаСторінка(html))
            Док = новий
            If Вікно Is Nothing Then Return
            Вікно.BeginInvoke(New Action(
                Sub()
                    If Док IsNot новий Then Return
                    RaiseEvent LoadStarted(Me, New LoadStartedEventArgs("about:blank", ""))
                    RaiseEvent LoadCommited(Me, New LoadCommitedEventArgs("about:blank"))
                    RaiseEvent LoadFinished(Me, New LoadFinishedEventArgs("about:blank"))
                End Sub))
        End Sub

        ''' <summary>HtmlAgilityPack adds no html and body elements to a fragment.</summary>
        Private Shared Function ЦілаСторінка(html As String) As String
            If html.IndexOf("<html", StringComparison.OrdinalIgnoreCase) >= 0 Then Return html
            Return "<html><head></head><body>" & html & "</body></html>"
        End Function

        Public ReadOnly Property Document As Вузол
            Get
                Return Документ
            End Get
        End Property
        Public ReadOnly Property Initialized As Boolean = True
        Public ReadOnly Property Navigation As Браузер
            Get
                Return Me
            End Get
        End Property

        ' Calls that Mono makes and that have nothing to do here.
        Public Sub Activate()
        End Sub
        Public Sub Deactivate()
        End Sub
        Public Sub FocusOut()
        End Sub
        Public Sub Resize(width As Integer, height As Integer)
        End Sub
        Public Sub Shutdown()
        End Sub
        Public Sub Reload(opt As ReloadOption)
        End Sub
    End Class

End Namespace
