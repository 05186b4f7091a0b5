' Stand-in for the document object of the Internet Explorer control. A cast to the form's own
' IOleCommandTarget (found by its GUID) succeeds on the transparent proxy, and its Exec calls
' reach the control's Find, View Source and Options commands.
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Proxies

Namespace AxSHDocVw

    Friend Class PageDocument
        Inherits RealProxy
        Implements IRemotingTypeInfo

        Private Shared ReadOnly CommandTarget As New Guid("b722bccb-4e68-101b-a2bc-00aa00404770")
        Private ReadOnly browser As AxWebBrowser

        Public Sub New(ByVal browser As AxWebBrowser)
            MyBase.New(GetType(MarshalByRefObject))
            Me.browser = browser
        End Sub

        Public Property TypeName As String Implements IRemotingTypeInfo.TypeName

        Public Function CanCastTo(ByVal fromType As Type, ByVal o As Object) As Boolean Implements IRemotingTypeInfo.CanCastTo
            Return fromType.GUID = CommandTarget
        End Function

        Public Overrides Function Invoke(ByVal msg As IMessage) As IMessage
            Dim callMessage As IMethodCallMessage = CType(msg, IMethodCallMessage)
            If callMessage.MethodName = "Exec" Then browser.Exec(CInt(callMessage.Args(1)))
            Return New ReturnMessage(Nothing, callMessage.Args, callMessage.ArgCount, callMessage.LogicalCallContext, callMessage)
        End Function

    End Class

End Namespace
