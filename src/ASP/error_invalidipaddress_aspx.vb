' Builds the control tree for the invalid IP address error page: an HTML shell whose head holds a
' stylesheet link, a title and a literal for injected styles, and whose form holds a script
' manager and an AJAX panel showing lower and upper address labels. FrameworkInitialize drives
' construction through __BuildControlTree, which calls nested builder functions top-down. Each
' builder creates one control, stores it in the matching base-class field and appends its children
' in rendered order. Shared fields cache the string resource and file dependencies, so only the
' first constructed instance builds them. The code-behind's Load handler later fills the label
' text.
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    ''' <summary>
    ''' Inheriting the code-behind class means the fields assigned here (litHead, Lower, Upper) are
    ''' the same ones its Page_Load writes to, and IRequiresSessionState gives the page the session
    ''' access Page_Load uses.
    ''' </summary>
    Public Class error_invalidipaddress_aspx
        Inherits Global.error_invalidipaddress
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Guards the one-time setup in the constructor; once True, later instances reuse the two
        ''' shared fields below.
        ''' </summary>
        Private Shared __initialized As Boolean
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            ' Set first so "~/" URLs on the controls built later resolve relative to this page.
            Me.AppRelativeVirtualPath = "~/error/invalidipaddress.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' In VB, dependencies(1) declares two elements, indices 0 and 1, holding the
                ' markup file and its code-behind.
                Dim dependencies(1) As String
                dependencies(0) = "~/error/invalidipaddress.aspx"
                dependencies(1) = "~/error/invalidipaddress.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                ' Returning False turns off name-based event wiring, so Page_Load runs only
                ' through its Handles Me.Load clause.
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "~/App_Themes/stylesheet-8000.css"
            ' HtmlLink has no properties for rel and type, so they are written as raw attributes
            ' through IAttributeAccessor.
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlTitle
            ' The title is created empty, so the head renders a title element with no text.
            Return New HtmlTitle()
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllitHead() As Literal
            Dim literalControl As New Literal()
            ' Stored in the base-class field so Page_Load can set its Text to the shared CSS.
            Me.litHead = literalControl
            literalControl.ID = "litHead"
            Return literalControl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlHead1() As HtmlHead
            Dim head As New HtmlHead("head")
            Me.Head1 = head
            head.ID = "Head1"
            Dim styleLink As HtmlLink = Me.__BuildControl__control2()
            Dim title As HtmlTitle
            Dim headLiteral As Literal
            Dim parser As IParserAccessor = head
            parser.AddParsedSubObject(styleLink)
            title = Me.__BuildControl__control3()
            parser.AddParsedSubObject(title)
            headLiteral = Me.__BuildControllitHead()
            parser.AddParsedSubObject(headLiteral)
            ' Appends the resource slice at offset 0 with length 358, the head markup after the
            ' literal; the slice in __BuildControlRadCodeBlock1 starts at 358, so the two chunks
            ' are adjacent and must stay in step with the resource.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 358, True))
            Return head
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlRadScriptManager1() As Telerik.Web.UI.RadScriptManager
            Dim manager As New Telerik.Web.UI.RadScriptManager()
            Me.RadScriptManager1 = manager
            manager.ID = "RadScriptManager1"
            ' 3600 seconds, so asynchronous postbacks on this page may run up to one hour before
            ' timing out.
            manager.AsyncPostBackTimeout = 3600
            Return manager
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlImage2() As Image
            Dim errorImage As New Image()
            Me.Image2 = errorImage
            ' The skin is applied before the ID and properties are set, so values set below
            ' override the skin's.
            errorImage.ApplyStyleSheetSkin(Me)
            errorImage.ID = "Image2"
            errorImage.ImageUrl = "~/images/black-error-16.png"
            errorImage.ImageAlign = ImageAlign.Baseline
            Return errorImage
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLowerLabel() As Label
            Dim captionLabel As New Label()
            Me.LowerLabel = captionLabel
            captionLabel.ApplyStyleSheetSkin(Me)
            captionLabel.ID = "LowerLabel"
            Dim parser As IParserAccessor = captionLabel
            ' The caption is a child literal, rendered inside the label's element ahead of the
            ' value label that follows.
            parser.AddParsedSubObject(New LiteralControl("<strong>Lower IP Address: </strong>"))
            Return captionLabel
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlLower() As Label
            Dim valueLabel As New Label()
            Me.Lower = valueLabel
            valueLabel.ApplyStyleSheetSkin(Me)
            valueLabel.ID = "Lower"
            ' Left empty here; Page_Load sets its Text from the encoded "Lower" query value.
            Return valueLabel
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpperLabel() As Label
            Dim captionLabel As New Label()
            Me.UpperLabel = captionLabel
            captionLabel.ApplyStyleSheetSkin(Me)
            captionLabel.ID = "UpperLabel"
            Dim parser As IParserAccessor = captionLabel
            parser.AddParsedSubObject(New LiteralControl("<strong>Upper IP Address: </strong>"))
            Return captionLabel
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpper() As Label
            Dim valueLabel As New Label()
            Me.Upper = valueLabel
            valueLabel.ApplyStyleSheetSkin(Me)
            valueLabel.ID = "Upper"
            ' Left empty here; Page_Load sets its Text from the encoded "Upper" query value.
            Return valueLabel
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlRadCodeBlock1() As Telerik.Web.UI.RadCodeBlock
            Dim codeBlock As New Telerik.Web.UI.RadCodeBlock()
            Me.RadCodeBlock1 = codeBlock
            codeBlock.ID = "RadCodeBlock1"
            Dim lowerCaption, lowerValue, upperCaption, upperValue As Label
            Dim parser As IParserAccessor = codeBlock
            ' Resource slice starting at offset 358, where the head slice ended, and 796
            ' characters long; it holds the table markup that precedes the lower caption.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(358, 796, True))
            lowerCaption = Me.__BuildControlLowerLabel()
            parser.AddParsedSubObject(lowerCaption)
            lowerValue = Me.__BuildControlLower()
            parser.AddParsedSubObject(lowerValue)
            ' Closes the row holding the lower pair and opens the row for the upper pair; the
            ' order of AddParsedSubObject calls is the order the markup renders.
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "      </tr>" & vbCrLf & "      <tr>" & vbCrLf & "        <td>"))
            upperCaption = Me.__BuildControlUpperLabel()
            parser.AddParsedSubObject(upperCaption)
            upperValue = Me.__BuildControlUpper()
            parser.AddParsedSubObject(upperValue)
            parser.AddParsedSubObject(New LiteralControl("</td>" & vbCrLf & "      </tr>" & vbCrLf & "      <tr>" & vbCrLf & "        <td>&nbsp;</td>" & vbCrLf & "      </tr>" & vbCrLf & "      <tr>" & vbCrLf & "        <td>&nbsp;</td>" & vbCrLf & "      </tr>" & vbCrLf & "    </table>" & vbCrLf & "        "))
            Return codeBlock
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlMainPanel() As Telerik.Web.UI.RadAjaxPanel
            Dim panel As New Telerik.Web.UI.RadAjaxPanel()
            Me.MainPanel = panel
            panel.ApplyStyleSheetSkin(Me)
            panel.ID = "MainPanel"
            Dim errorImage As Image
            Dim codeBlock As Telerik.Web.UI.RadCodeBlock
            Dim parser As IParserAccessor
            ' Percentage sizing makes the panel fill its containing outer div.
            panel.Width = Unit.Percentage(100)
            panel.Height = Unit.Percentage(100)
            panel.CssClass = "mainPanel"
            parser = panel
            ' Opens the inner and padding divs and the title div; the literal added at the end of
            ' this method closes the two outer ones.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div id=""innerPageContainer"" class=""innerPageContainer"" style=""overflow: visible;"">" & vbCrLf & "        <div id=""paddingContainer"" class=""paddingContainer"">" & vbCrLf & "         <div class=""title"">"))
            errorImage = Me.__BuildControlImage2()
            parser.AddParsedSubObject(errorImage)
            parser.AddParsedSubObject(New LiteralControl("&nbsp;Invalid IP Address</div> " & vbCrLf & "    <div class=""line"" style=""width: 220px;""></div>  " & vbCrLf & "        "))
            codeBlock = Me.__BuildControlRadCodeBlock1()
            parser.AddParsedSubObject(codeBlock)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "        </div>" & vbCrLf & "    "))
            Return panel
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim form As New HtmlForm()
            Me.form1 = form
            form.ID = "form1"
            Dim manager As Telerik.Web.UI.RadScriptManager
            Dim panel As Telerik.Web.UI.RadAjaxPanel
            Dim parser As IParserAccessor = form
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            manager = Me.__BuildControlRadScriptManager1()
            parser.AddParsedSubObject(manager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div id=""outerPageContainer"" class=""outerPageContainer"">" & vbCrLf & "    "))
            panel = Me.__BuildControlMainPanel()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </div>" & vbCrLf))
            Return form
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(__ctrl As error_invalidipaddress_aspx)
            ' Always encrypts this page's view state, whether or not any control asks for it.
            __ctrl.ViewStateEncryptionMode = ViewStateEncryptionMode.Always
            ' Culture is set up before any control is created.
            Me.InitializeCulture()
            Dim head As HtmlHead
            Dim form As HtmlForm
            Dim parser As IParserAccessor = __ctrl
            ' The page is the root parser; its children are appended as opening html, head, body
            ' opening, form and closing tags.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            head = Me.__BuildControlHead1()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            form = Me.__BuildControlform1()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>"))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' Points the page at the cached resource so the offsets passed to
            ' CreateResourceBasedLiteralControl resolve; it has to run before __BuildControlTree,
            ' which reads those slices.
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            ' Attaches the cached dependency list, so a change to either listed file invalidates
            ' this page.
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation, so the QueryString reads in Page_Load are checked for
            ' dangerous input before values are returned.
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            ' Fixed value identifying this page type; it is returned unchanged for every instance.
            Return -1783109224
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(context As System.Web.HttpContext)
            ' Hands the request to the base page pipeline, which runs FrameworkInitialize and then
            ' the Load event.
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
