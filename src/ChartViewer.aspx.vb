' Builds the chart viewer page at ~/Charts/ChartViewer.aspx on top of EnsinoBasico.ChartViewer.
' FrameworkInitialize points the page at a shared string resource and then builds the control
' tree. The tree holds literal doctype and html markup, a head whose render delegate writes a
' script containing the chart's client ID, and a form with a RadScriptManager followed by a
' RadHtmlChart. Shared fields filled by the first constructor call are reused by every later
' instance, so the resource and file dependencies are read only once.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    Public Class charts_chartviewer_aspx
        Inherits Global.EnsinoBasico.ChartViewer
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Guards the one-time load in the constructor; once True, later instances skip it and
        ''' reuse the two shared fields below.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' The page's markup text. FrameworkInitialize hands it to SetStringResourcePointer before
        ''' any slice of it is written.
        ''' </summary>
        Private Shared __stringResource As Object
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            ' Set on every instance, not only the first, because it is instance state rather than
            ' part of the shared cache.
            Me.AppRelativeVirtualPath = "~/Charts/ChartViewer.aspx"
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' A one-element array, because the page's own markup file is the only dependency
                ' listed.
                Dim dependencies As String() = New String(0) {}
                dependencies(0) = "~/Charts/ChartViewer.aspx"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        Protected ReadOnly Property Profile As System.Web.Profile.DefaultProfile
            Get
                Return DirectCast(Me.Context.Profile, System.Web.Profile.DefaultProfile)
            End Get
        End Property

        ''' <summary>
        ''' False means handlers are not wired up by method name, so any page event handlers must be
        ''' attached explicitly.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        Protected ReadOnly Property ApplicationInstance As Global.ASP.global_asax
            Get
                Return DirectCast(Me.Context.ApplicationInstance, Global.ASP.global_asax)
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlTitle
            Return New HtmlTitle()
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlHead
            Dim head As New HtmlHead("head")
            Dim title As HtmlTitle = __BuildControl__control3()
            Dim parser As IParserAccessor = head
            parser.AddParsedSubObject(title)
            ' Rendering goes through __Render__control2 instead of the normal child rendering, so
            ' the head's output is the title followed by the inline script.
            head.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control2))
            Return head
        End Function

        Private Sub __Render__control2(__w As HtmlTextWriter, parameterContainer As Control)
            ' Controls(0) is the title added in __BuildControl__control2, so the title must stay
            ' the head's first child.
            parameterContainer.Controls(0).RenderControl(__w)
            ' Writes the resource slice at offset 0 with length 569, then the chart's ClientID, so
            ' the script text is completed with the id the chart actually carries in the rendered
            ' page.
            Me.WriteUTF8ResourceString(__w, 0, 569, True)
            ' RadHtmlChart1 is already assigned here, because the tree is built in
            ' FrameworkInitialize, well before rendering.
            __w.Write(RadHtmlChart1.ClientID)
            ' Ends the script: the chart element is stretched to 100% of its container and repaint
            ' redraws it at the new size.
            __w.Write("');" & vbCrLf & "            chart.get_element().style.width = ""100%"";" & vbCrLf & "            chart.get_element().style.height = ""100%"";" & vbCrLf & "            chart.repaint();" & vbCrLf & "        } " & vbCrLf & "    " & vbCrLf & "    </script>" & vbCrLf)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As System.Web.UI.ScriptReference
            Dim reference As New System.Web.UI.ScriptReference()
            reference.Assembly = "Telerik.Web.UI"
            reference.Name = "Telerik.Web.UI.Common.Core.js"
            Return reference
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As System.Web.UI.ScriptReference
            Dim reference As New System.Web.UI.ScriptReference()
            reference.Assembly = "Telerik.Web.UI"
            reference.Name = "Telerik.Web.UI.Common.jQuery.js"
            Return reference
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As System.Web.UI.ScriptReference
            Dim reference As New System.Web.UI.ScriptReference()
            reference.Assembly = "Telerik.Web.UI"
            reference.Name = "Telerik.Web.UI.Common.jQueryInclude.js"
            Return reference
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control4(__ctrl As System.Web.UI.ScriptReferenceCollection)
            ' The three library scripts are registered in this order: Core, then jQuery, then
            ' jQueryInclude.
            __ctrl.Add(__BuildControl__control5())
            __ctrl.Add(__BuildControl__control6())
            __ctrl.Add(__BuildControl__control7())
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlRadScriptManager1() As Global.Telerik.Web.UI.RadScriptManager
            Dim manager As New Global.Telerik.Web.UI.RadScriptManager()
            ' Stored in the page field before configuration, so the base class can reach the
            ' manager through RadScriptManager1.
            RadScriptManager1 = manager
            manager.ID = "RadScriptManager1"
            __BuildControl__control4(manager.Scripts)
            Return manager
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlRadHtmlChart1() As Global.Telerik.Web.UI.RadHtmlChart
            Dim chart As New Global.Telerik.Web.UI.RadHtmlChart()
            RadHtmlChart1 = chart
            ' The skin is applied before the size is set, so the explicit 445 by 363 pixel values
            ' below replace any size the skin sets.
            chart.ApplyStyleSheetSkin(Me)
            chart.ID = "RadHtmlChart1"
            chart.Height = New Unit(363.0R, UnitType.Pixel)
            chart.Width = New Unit(445.0R, UnitType.Pixel)
            Return chart
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim form As New HtmlForm()
            form1 = form
            form.ID = "form1"
            Dim manager As Global.Telerik.Web.UI.RadScriptManager
            Dim chart As Global.Telerik.Web.UI.RadHtmlChart
            Dim parser As IParserAccessor = form
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            manager = __BuildControlRadScriptManager1()
            parser.AddParsedSubObject(manager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            chart = __BuildControlRadHtmlChart1()
            parser.AddParsedSubObject(chart)
            ' The rest of the form markup is the resource slice at offset 569 with length 2054,
            ' directly after the 569 characters used by the head's script.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(569, 2054, True))
            Return form
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(__ctrl As charts_chartviewer_aspx)
            ' Culture is set before any control is created.
            Me.InitializeCulture()
            Dim head As HtmlHead
            Dim form As HtmlForm
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            head = __BuildControl__control2()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            form = __BuildControlform1()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' Must run before __BuildControlTree, because both the head's render delegate and the
            ' form's last literal read slices of this resource.
            Me.SetStringResourcePointer(__stringResource, 0)
            __BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Turns on validation of the request collections after the tree is built; the check
            ' takes effect when those collections are next read.
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            ' Returns a fixed value identifying this page type.
            Return -1472102608
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(context As HttpContext)
            ' Defers entirely to the base page's request processing.
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
