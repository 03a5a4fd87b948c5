' Builds and renders the oficio editor page: a form holding a Telerik script manager, a
' design-mode RadEditor with a custom toolbar group, and a panel of three buttons.
' FrameworkInitialize drives the whole build. It points the page at a shared string resource, then
' calls __BuildControlTree, which builds the form through a chain of __BuildControl functions.
' Each of those creates one control, stores it in the matching page field, sets its properties and
' attaches its children in markup order. __Render__control1 is then installed as the render
' delegate, writing static markup from resource slices interleaved with RootPath, the editor's
' ClientID and PageContext.ID. The emitted client script reads the editor HTML and raises VWG
' events. The shared fields are filled by the first constructor and reused by every later
' instance.
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP

    ''' <summary>
    ''' The base class Correio.EditorOficios must supply the fields assigned below
    ''' (RadScriptManager1, RadEditor1, btGuardarMod, btGuardarMod0, btGuardarMod1, Panel1, form1)
    ''' and the RootPath and PageContext members used in rendering. IRequiresSessionState makes
    ''' ASP.NET give requests to this page read-write session state.
    ''' </summary>
    Public Class controlos_editoroficios_aspx
        Inherits Correio.EditorOficios
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Guards the one-time fill of the two shared fields below; once True, constructors skip
        ''' straight past that block.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Holds what ReadStringResource returned; FrameworkInitialize hands it to
        ''' SetStringResourcePointer so WriteUTF8ResourceString can write slices of it.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Wrapped dependency list naming only this page's own .aspx file; FrameworkInitialize adds
        ''' it to each instance.
        ''' </summary>
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/controlos/EditorOficios.aspx"
            ' Only the first construction fills the shared fields; each later page instance reuses
            ' the same resource and dependency objects.
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                Dim dependencies(0) As String
                dependencies(0) = "~/controlos/EditorOficios.aspx"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        '''<summary>
        '''Profile property.
        '''</summary>
        Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
            Get
                ' CType on a reference type throws InvalidCastException if the context's profile
                ' is not a DefaultProfile.
                Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
            End Get
        End Property

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                ' Returning False turns off automatic wiring of handlers by method name such as
                ' Page_Load, so any page or button handlers must be attached explicitly.
                Return False
            End Get
        End Property

        Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
            Get
                ' Throws InvalidCastException if the running application instance is not
                ' global_asax.
                Return CType(Context.ApplicationInstance, Global.ASP.global_asax)
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As ScriptReference
            ' Each of these three builders returns a reference to a script embedded in the
            ' Telerik.Web.UI assembly; none reads page state.
            Dim reference As New ScriptReference()
            reference.Assembly = "Telerik.Web.UI"
            reference.Name = "Telerik.Web.UI.Common.Core.js"
            Return reference
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As ScriptReference
            Dim reference As New ScriptReference()
            reference.Assembly = "Telerik.Web.UI"
            reference.Name = "Telerik.Web.UI.Common.jQuery.js"
            Return reference
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As ScriptReference
            Dim reference As New ScriptReference()
            reference.Assembly = "Telerik.Web.UI"
            reference.Name = "Telerik.Web.UI.Common.jQueryInclude.js"
            Return reference
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As ScriptReferenceCollection)
            ' Added in this order, so the script manager lists Core, then jQuery, then
            ' jQueryInclude; reordering these calls changes the order the client loads them.
            Dim coreReference As ScriptReference = Me.__BuildControl__control3()
            __ctrl.Add(coreReference)
            Dim jQueryReference As ScriptReference = Me.__BuildControl__control4()
            __ctrl.Add(jQueryReference)
            Dim includeReference As ScriptReference = Me.__BuildControl__control5()
            __ctrl.Add(includeReference)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRadScriptManager1() As Telerik.Web.UI.RadScriptManager
            ' When an object activator is registered, controls come from it; otherwise they are
            ' created directly. The result is stored in the page field before its properties are
            ' set, so the field and the tree hold the same instance.
            ' Mono's System.Web has no HttpRuntime.WebObjectActivator, so none is read here.
            Dim activator As System.IServiceProvider = Nothing
            Dim manager As Telerik.Web.UI.RadScriptManager
            If activator IsNot Nothing Then
                manager = CType(activator.GetService(GetType(Telerik.Web.UI.RadScriptManager)), Telerik.Web.UI.RadScriptManager)
            Else
                manager = New Telerik.Web.UI.RadScriptManager()
            End If
            Me.RadScriptManager1 = manager
            manager.ID = "RadScriptManager1"
            ' LoadRoles False keeps the role service from sending roles to the client.
            ' EnablePageMethods lets client script call page methods on this page. ScriptMode.Auto
            ' picks debug or release scripts from configuration.
            manager.RoleService.LoadRoles = False
            manager.EnablePageMethods = True
            manager.ScriptMode = ScriptMode.Auto
            ' Fills manager.Scripts with the three references above; it runs after the scalar
            ' properties are set but before the manager joins the form.
            Me.__BuildControl__control2(manager.Scripts)
            Return manager
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As Telerik.Web.UI.EditorTool
            ' A custom toolbar button. Text is its label, and Name is the command name client
            ' handlers such as OnClientCommandExecuting receive when it is clicked.
            Dim tool As New Telerik.Web.UI.EditorTool()
            tool.Text = "Guardar como modelo"
            tool.Name = "Guardaroficio"
            Return tool
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control8(ByVal __ctrl As Telerik.Web.UI.EditorToolBaseCollection)
            Dim tool As Telerik.Web.UI.EditorTool = Me.__BuildControl__control9()
            __ctrl.Add(tool)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As Telerik.Web.UI.EditorToolGroup
            Dim group As New Telerik.Web.UI.EditorToolGroup()
            ' The tag identifies this group. It holds only the one tool built above, and
            ' __BuildControl__control6 adds it to editor.Tools.
            group.Tag = "CustomFunctionsbar"
            Me.__BuildControl__control8(group.Tools)
            Return group
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control6(ByVal __ctrl As Telerik.Web.UI.EditorToolGroupCollection)
            Dim group As Telerik.Web.UI.EditorToolGroup = Me.__BuildControl__control7()
            __ctrl.Add(group)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(ByVal __ctrl As Telerik.Web.UI.Editor.TrackChangesSettings)
            ' Turns off accepting tracked changes in the editor.
            __ctrl.CanAcceptTrackChanges = False
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlRadEditor1() As Telerik.Web.UI.RadEditor
            Dim activator As System.IServiceProvider = Nothing
            Dim editor As Telerik.Web.UI.RadEditor
            If activator IsNot Nothing Then
                editor = CType(activator.GetService(GetType(Telerik.Web.UI.RadEditor)), Telerik.Web.UI.RadEditor)
            Else
                editor = New Telerik.Web.UI.RadEditor()
            End If
            Me.RadEditor1 = editor
            ' The theme skin is applied before any property is set, so the values assigned below
            ' override skin values.
            editor.ApplyStyleSheetSkin(Me)
            editor.ID = "RadEditor1"
            ' Design is the only edit mode set, so only the design view is available.
            editor.EditModes = Telerik.Web.UI.EditModes.Design
            editor.Height = New Unit(500.0R, UnitType.Pixel)
            editor.Width = New Unit(750.0R, UnitType.Pixel)
            ' AutoPostBack goes in as a plain attribute through IAttributeAccessor rather than as
            ' a typed property.
            CType(editor, IAttributeAccessor).SetAttribute("AutoPostBack", "True")
            ' These five settings name JavaScript functions called on the client, not server
            ' handlers.
            editor.OnClientLoad = "OnClientLoad"
            editor.OnClientSelectionChange = "OnClientSelectionChange"
            editor.OnClientCommandExecuting = "OnClientCommandExecuting"
            editor.OnClientCommandExecuted = "OnClientCommandExecuted"
            editor.OnClientPasteHtml = "OnClientPasteHtml"
            ' These options are set from raw integers cast to the Telerik enum types; what each
            ' value selects is defined by those enums.
            editor.StripFormattingOnPaste = CType(0, Telerik.Web.UI.EditorStripFormattingOptions)
            editor.NewLineMode = CType(2, Telerik.Web.UI.EditorNewLineModes)
            editor.StripFormattingOptions = CType(1300, Telerik.Web.UI.EditorStripFormattingOptions)
            editor.ContentFilters = CType(57341, Telerik.Web.UI.EditorFilters)
            editor.ContentAreaMode = CType(2, Telerik.Web.UI.EditorContentAreaMode)
            ' The toolbar comes from this XML file; the custom group added by
            ' __BuildControl__control6 is added to editor.Tools as well.
            editor.ToolsFile = "~/Resources/RadEditor_Settings/TelericReportToolSet.xml"
            editor.ContentAreaCssFile = "~/Resources/RadEditor_Settings/EstiloPorDefeitoEditor.css"
            Me.__BuildControl__control6(editor.Tools)
            Me.__BuildControl__control10(editor.TrackChangesSettings)
            Return editor
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtGuardarMod() As Button
            Dim activator As System.IServiceProvider = Nothing
            Dim button As Button
            If activator IsNot Nothing Then
                button = CType(activator.GetService(GetType(Button)), Button)
            Else
                button = New Button()
            End If
            ' No Click handler is attached here; with SupportAutoEvents False, any handling of
            ' these buttons has to be wired elsewhere.
            Me.btGuardarMod = button
            button.ApplyStyleSheetSkin(Me)
            button.ID = "btGuardarMod"
            button.CssClass = "Imagemguardar"
            button.Text = " Guardar como Ofício"
            Return button
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtGuardarMod0() As Button
            Dim activator As System.IServiceProvider = Nothing
            Dim button As Button
            If activator IsNot Nothing Then
                button = CType(activator.GetService(GetType(Button)), Button)
            Else
                button = New Button()
            End If
            ' Despite the similar ID, this is the fax button; btGuardarMod1 is the close button.
            Me.btGuardarMod0 = button
            button.ApplyStyleSheetSkin(Me)
            button.ID = "btGuardarMod0"
            button.CssClass = "Imagemguardar"
            button.Text = " Guardar como Fax"
            Return button
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlbtGuardarMod1() As Button
            Dim activator As System.IServiceProvider = Nothing
            Dim button As Button
            If activator IsNot Nothing Then
                button = CType(activator.GetService(GetType(Button)), Button)
            Else
                button = New Button()
            End If
            Me.btGuardarMod1 = button
            button.ApplyStyleSheetSkin(Me)
            button.ID = "btGuardarMod1"
            button.CssClass = "Imagemguardar"
            button.Text = "Fechar "
            Return button
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlPanel1() As Panel
            Dim activator As System.IServiceProvider = Nothing
            Dim panel As Panel
            If activator IsNot Nothing Then
                panel = CType(activator.GetService(GetType(Panel)), Panel)
            Else
                panel = New Panel()
            End If
            Me.Panel1 = panel
            panel.ApplyStyleSheetSkin(Me)
            panel.ID = "Panel1"
            ' The panel is 31 px tall and 100% wide, with a margin-left style given as a raw
            ' attribute.
            panel.Height = New Unit(31.0R, UnitType.Pixel)
            CType(panel, IAttributeAccessor).SetAttribute("style", "margin-left: 0px")
            panel.Width = New Unit(100.0R, UnitType.Percentage)
            Dim parser As IParserAccessor = panel
            ' Children are added in markup order: whitespace, office button, whitespace, fax
            ' button, whitespace, close button, whitespace. The literals keep the rendered spacing
            ' of the markup.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Dim officeButton As Button = Me.__BuildControlbtGuardarMod()
            parser.AddParsedSubObject(officeButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Dim faxButton As Button = Me.__BuildControlbtGuardarMod0()
            parser.AddParsedSubObject(faxButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
            Dim closeButton As Button = Me.__BuildControlbtGuardarMod1()
            parser.AddParsedSubObject(closeButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            Return panel
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Function __BuildControlform1() As System.Web.UI.HtmlControls.HtmlForm
            Dim activator As System.IServiceProvider = Nothing
            Dim form As System.Web.UI.HtmlControls.HtmlForm
            If activator IsNot Nothing Then
                form = CType(activator.GetService(GetType(System.Web.UI.HtmlControls.HtmlForm)), System.Web.UI.HtmlControls.HtmlForm)
            Else
                form = New System.Web.UI.HtmlControls.HtmlForm()
            End If
            Me.form1 = form
            form.ID = "form1"
            Dim parser As IParserAccessor = form
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            ' The script manager is added to the form before the editor, because ASP.NET AJAX
            ' controls such as RadEditor need a script manager ahead of them on the page.
            Dim manager As Telerik.Web.UI.RadScriptManager = Me.__BuildControlRadScriptManager1()
            parser.AddParsedSubObject(manager)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            Dim editor As Telerik.Web.UI.RadEditor = Me.__BuildControlRadEditor1()
            parser.AddParsedSubObject(editor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            Dim panel As Panel = Me.__BuildControlPanel1()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Return form
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As controlos_editoroficios_aspx)
            ' Culture is initialized before any control is built or configured.
            Me.InitializeCulture()
            Dim form As System.Web.UI.HtmlControls.HtmlForm = Me.__BuildControlform1()
            Dim parser As IParserAccessor = __ctrl
            ' The form is the page's only parsed child, which is why the render delegate can reach
            ' it as Controls(0).
            parser.AddParsedSubObject(form)
            ' With a render delegate set, the page renders through __Render__control1 rather than
            ' rendering its children in turn, so the form appears only where that method renders
            ' it.
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control1))
        End Sub

        ''' <summary>
        ''' Output alternates resource slices with dynamic values. The slices are contiguous: 6469 +
        ''' 1086 = 7555, 7555 + 441 = 7996 and 7996 + 397 = 8393, so the resource is consumed in one
        ''' pass and the writes must keep this order.
        ''' </summary>
        Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            Me.WriteUTF8ResourceString(__w, 6469, 1086, True)
            ' RootPath is placed into the static markup so the links resolve against the
            ' application root.
            __w.Write(RootPath)
            Me.WriteUTF8ResourceString(__w, 7555, 441, True)
            ' Renders the form, and with it the script manager, editor and button panel, between
            ' the head slices and the trailing script blocks.
            parameterContainer.Controls(0).RenderControl(__w)
            __w.Write(vbCrLf & "    <script type=""text/javascript"" src=""")
            __w.Write(RootPath)
            ' TabHandling.js and the next script are loaded from RootPath plus a fixed path under
            ' Resources/RadEditor_Settings.
            __w.Write("/Resources/RadEditor_Settings/TabHandling.js""></script>" & vbCrLf & "    <script type=""text/javascript"" src=""")
            __w.Write(RootPath)
            Me.WriteUTF8ResourceString(__w, 7996, 397, True)
            ' The editor's ClientID goes into $find, so the script locates the editor even when
            ' naming containers change the ID.
            __w.Write(RadEditor1.ClientID)
            __w.Write(""");" & vbCrLf & vbCrLf &
                "            var message = editor.get_html(); //get the editor content as plain text   " & vbCrLf &
                "            message.concat(""<br />"");" & vbCrLf &
                "            var objEvent = VWG.Events.CreateEvent(""")
            ' PageContext.ID names the target of the VWG event. This first function raises
            ' "GuardaTemplate" with the editor HTML in the messagetext attribute.
            __w.Write(Me.PageContext.ID)
            __w.Write(""", ""GuardaTemplate"");" & vbCrLf &
                "            VWG.Events.SetEventAttribute(objEvent, ""messagetext"", message);" & vbCrLf &
                "            VWG.Events.RaiseEvents();" & vbCrLf &
                "        };" & vbCrLf & vbCrLf &
                "    " & vbTab & "function SendMessage() {" & vbCrLf &
                "    " & vbTab & vbTab & "var editor = $find(""")
            __w.Write(RadEditor1.ClientID)
            __w.Write(""");" & vbCrLf &
                "    " & vbTab & vbTab & "var message = editor.get_html(); //get the editor content as plain text   " & vbCrLf &
                "    " & vbTab & vbTab & "message.concat(""<br />"");" & vbCrLf &
                "    " & vbTab & vbTab & "var objEvent = VWG.Events.CreateEvent(""")
            ' SendMessage sends the same editor HTML as the function above, but under the event
            ' name "message".
            __w.Write(Me.PageContext.ID)
            __w.Write(""", ""message"");" & vbCrLf &
                "    " & vbTab & vbTab & "VWG.Events.SetEventAttribute(objEvent, ""messagetext"", message);" & vbCrLf &
                "    " & vbTab & vbTab & "VWG.Events.RaiseEvents();" & vbCrLf &
                "    " & vbTab & "};" & vbCrLf & vbCrLf &
                "    " & vbTab & "function TextoTemp() {" & vbCrLf &
                "    " & vbTab & vbTab & "var editor = $find(""")
            __w.Write(RadEditor1.ClientID)
            __w.Write(""");" & vbCrLf &
                "    " & vbTab & vbTab & "var message = editor.get_html(); //get the editor content as plain text   " & vbCrLf &
                "    " & vbTab & vbTab & "var objEvent = VWG.Events.CreateEvent(""")
            __w.Write(Me.PageContext.ID)
            ' The last slice, 3001 characters from offset 8393, completes TextoTemp and the rest
            ' of the page; its flag is False, unlike the earlier slices.
            Me.WriteUTF8ResourceString(__w, 8393, 3001, False)
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' Must run before any render call to WriteUTF8ResourceString, which reads slices from
            ' this resource at offset 0.
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            ' Registers the .aspx file as a dependency of this page instance.
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Turns on request validation, so form, query string and cookie values are checked
            ' when the page reads them.
            Me.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            ' Returns the same constant for every instance.
            Return -1046010604
        End Function

        <System.Diagnostics.DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub

    End Class
End Namespace
