' Builds the markup for a logout page: a head holding a "LogOut" title and a body holding an empty
' form, with literal HTML around them. The first construction records the page's file dependencies
' in shared fields, and each instance sets its virtual path and script timeout.
' FrameworkInitialize builds the control tree, attaches those dependencies and turns on request
' validation. The actual logout behaviour comes from the inherited Load handler in SAdmin_logout.
Imports System.Web.UI
Imports System.Web.UI.HtmlControls

Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class adminpanel_logout_aspx
        Inherits SAdmin_logout
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Shared fields persist per application domain, so the dependency list is wrapped once and
        ''' reused by every later instance.
        ''' </summary>
        Private Shared __initialized As Boolean
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/AdminPanel/logout.aspx"
            If Not __initialized Then
                Dim dependencies(1) As String
                dependencies(0) = "~/AdminPanel/logout.aspx"
                dependencies(1) = "~/AdminPanel/logout.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False stops name-based wiring of page events, so the inherited Page_Load runs
        ''' only through its Handles Me.Load clause.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlTitle
            Dim title As HtmlTitle = New HtmlTitle()
            Dim parser As IParserAccessor = CType(title, IParserAccessor)
            ' The title text becomes a literal child, so the rendered element reads LogOut.
            parser.AddParsedSubObject(New LiteralControl("LogOut"))
            Return title
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            Dim head As HtmlHead = New HtmlHead("head")
            Dim parser As IParserAccessor = CType(head, IParserAccessor)
            parser.AddParsedSubObject(Me.__BuildControl__control3())
            Return head
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim form As HtmlForm = New HtmlForm()
            ' The form is assigned to form1 before its ID is set and its content is added.
            Me.form1 = form
            form.ID = "form1"
            Dim parser As IParserAccessor = CType(form, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div>" & vbCrLf & "    </div>" & vbCrLf & "    "))
            Return form
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As adminpanel_logout_aspx)
            ' Culture is initialized before any child is added, so the whole tree is built under
            ' it.
            Me.InitializeCulture()
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            ' Children render in the order they are added: doctype and html opener, head, body
            ' opener, form, then the closing tags.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            parser.AddParsedSubObject(Me.__BuildControl__control2())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            parser.AddParsedSubObject(Me.__BuildControlform1())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>"))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            ' Base initialization runs first, and the tree is then built on top of it.
            MyBase.FrameworkInitialize()
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' The request's collections are checked for potentially dangerous input when they are
            ' next read, not at this call.
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 783430533
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
