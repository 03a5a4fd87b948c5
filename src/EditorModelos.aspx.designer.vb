Option Strict On
Option Explicit On

Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Public Class controlos_editormodelos_aspx
    Inherits Global.Correio.EditorModelos
    Implements Global.System.Web.SessionState.IRequiresSessionState

    Private Shared __initialized As Boolean

    Private Shared __stringResource As Object

    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/controlos/EditorModelos.aspx"
        If Not controlos_editormodelos_aspx.__initialized Then
            controlos_editormodelos_aspx.__stringResource = Me.ReadStringResource()
            Dim dependencies() As String = New String(0) {}
            dependencies(0) = "~/controlos/EditorModelos.aspx"
            controlos_editormodelos_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            controlos_editormodelos_aspx.__initialized = True
        End If
    End Sub

    '''<summary>
    '''Profile property.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected ReadOnly Property Profile() As Global.System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile, Global.System.Web.Profile.DefaultProfile)
        End Get
    End Property

    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return False
        End Get
    End Property

    '''<summary>
    '''ApplicationInstance property.
    '''</summary>
    '''<remarks>
    '''Auto-generated property.
    '''</remarks>
    Protected ReadOnly Property ApplicationInstance() As Global.ASP.global_asax
        Get
            Return CType(Me.Context.ApplicationInstance, Global.ASP.global_asax)
        End Get
    End Property

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As HtmlTitle
        ' Mono's System.Web has no HttpRuntime.WebObjectActivator, so none is read here.
        Dim activator As IServiceProvider = Nothing
        Dim control As HtmlTitle
        If activator IsNot Nothing Then
            control = CType(activator.GetService(GetType(HtmlTitle)), HtmlTitle)
        Else
            control = New HtmlTitle()
        End If
        Return control
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control2() As HtmlHead
        Dim control As HtmlHead = New HtmlHead("head")
        Dim title As HtmlTitle = Me.__BuildControl__control3()
        Dim parser As IParserAccessor = control
        parser.AddParsedSubObject(title)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 3014, True))
        Return control
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel2() As Label
        Dim activator As IServiceProvider = Nothing
        Dim control As Label
        If activator IsNot Nothing Then
            control = CType(activator.GetService(GetType(Label)), Label)
        Else
            control = New Label()
        End If
        Me.Label2 = control
        control.ApplyStyleSheetSkin(Me)
        control.ID = "Label2"
        control.Text = "Nome do modelo:"
        control.CssClass = "TituloNomeOficio"
        control.Width = New Unit(130.0, UnitType.Pixel)
        control.Height = New Unit(16.0, UnitType.Pixel)
        Return control
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxt_nomeTemplate() As TextBox
        Dim activator As IServiceProvider = Nothing
        Dim control As TextBox
        If activator IsNot Nothing Then
            control = CType(activator.GetService(GetType(TextBox)), TextBox)
        Else
            control = New TextBox()
        End If
        Me.txt_nomeTemplate = control
        control.ApplyStyleSheetSkin(Me)
        control.ID = "txt_nomeTemplate"
        Return control
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtDuplicar() As Button
        Dim activator As IServiceProvider = Nothing
        Dim control As Button
        If activator IsNot Nothing Then
            control = CType(activator.GetService(GetType(Button)), Button)
        Else
            control = New Button()
        End If
        Me.btDuplicar = control
        control.ApplyStyleSheetSkin(Me)
        control.ID = "btDuplicar"
        control.BorderStyle = BorderStyle.Solid
        control.Width = New Unit(79.0, UnitType.Pixel)
        control.CssClass = "duplicar"
        control.Height = New Unit(30.0, UnitType.Pixel)
        control.Text = "Duplicar"
        control.BorderWidth = New Unit(2.0, UnitType.Point)
        Return control
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlLabel1() As Label
        Dim activator As IServiceProvider = Nothing
        Dim control As Label
        If activator IsNot Nothing Then
            control = CType(activator.GetService(GetType(Label)), Label)
        Else
            control = New Label()
        End If
        Me.Label1 = control
        control.ApplyStyleSheetSkin(Me)
        control.ID = "Label1"
        control.Text = "Assunto:"
        control.CssClass = "AssuntoOficio"
        control.Width = New Unit(131.0, UnitType.Pixel)
        Return control
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxt_assuntoTemplate() As TextBox
        Dim activator As IServiceProvider = Nothing
        Dim control As TextBox
        If activator IsNot Nothing Then
            control = CType(activator.GetService(GetType(TextBox)), TextBox)
        Else
            control = New TextBox()
        End If
        Me.txt_assuntoTemplate = control
        control.ApplyStyleSheetSkin(Me)
        control.ID = "txt_assuntoTemplate"
        Return control
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlbtGuardar() As Button
        Dim activator As IServiceProvider = Nothing
        Dim control As Button
        If activator IsNot Nothing Then
            control = CType(activator.GetService(GetType(Button)), Button)
        Else
            control = New Button()
        End If
        Me.btGuardar = control
        control.ApplyStyleSheetSkin(Me)
        control.ID = "btGuardar"
        control.BorderStyle = BorderStyle.Solid
        control.Width = New Unit(79.0, UnitType.Pixel)
        control.CssClass = "guardar"
        control.Height = New Unit(30.0, UnitType.Pixel)
        control.Text = "Gravar"
        control.BorderWidth = New Unit(2.0, UnitType.Point)
        Return control
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As ScriptReference
        Dim reference As ScriptReference = New ScriptReference()
        reference.Assembly = "Telerik.Web.UI"
        reference.Name = "Telerik.Web.UI.Common.Core.js"
        Return reference
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control6() As ScriptReference
        Dim reference As ScriptReference = New ScriptReference()
        reference.Assembly = "Telerik.Web.UI"
        reference.Name = "Telerik.Web.UI.Common.jQuery.js"
        Return reference
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control7() As ScriptReference
        Dim reference As ScriptReference = New ScriptReference()
        reference.Assembly = "Telerik.Web.UI"
        reference.Name = "Telerik.Web.UI.Common.jQueryInclude.js"
        Return reference
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control4(ByVal __ctrl As ScriptReferenceCollection)
        Dim coreScript As ScriptReference = Me.__BuildControl__control5()
        __ctrl.Add(coreScript)
        Dim jQueryScript As ScriptReference = Me.__BuildControl__control6()
        __ctrl.Add(jQueryScript)
        Dim jQueryIncludeScript As ScriptReference = Me.__BuildControl__control7()
        __ctrl.Add(jQueryIncludeScript)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlRadScriptManager1() As Global.Telerik.Web.UI.RadScriptManager
        Dim activator As IServiceProvider = Nothing
        Dim control As Global.Telerik.Web.UI.RadScriptManager
        If activator IsNot Nothing Then
            control = CType(activator.GetService(GetType(Global.Telerik.Web.UI.RadScriptManager)), Global.Telerik.Web.UI.RadScriptManager)
        Else
            control = New Global.Telerik.Web.UI.RadScriptManager()
        End If
        Me.RadScriptManager1 = control
        control.ID = "RadScriptManager1"
        Me.__BuildControl__control4(control.Scripts)
        Return control
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlRadEditor1() As Global.Telerik.Web.UI.RadEditor
        Dim activator As IServiceProvider = Nothing
        Dim control As Global.Telerik.Web.UI.RadEditor
        If activator IsNot Nothing Then
            control = CType(activator.GetService(GetType(Global.Telerik.Web.UI.RadEditor)), Global.Telerik.Web.UI.RadEditor)
        Else
            control = New Global.Telerik.Web.UI.RadEditor()
        End If
        Me.RadEditor1 = control
        control.ApplyStyleSheetSkin(Me)
        control.ID = "RadEditor1"
        control.EditModes = Global.Telerik.Web.UI.EditModes.Design
        control.Height = New Unit(405.0, UnitType.Pixel)
        control.Width = New Unit(626.0, UnitType.Pixel)
        CType(control, IAttributeAccessor).SetAttribute("AutoPostBack", "True")
        control.OnClientLoad = "OnClientLoad"
        control.OnClientCommandExecuting = "OnClientCommandExecuting"
        control.OnClientCommandExecuted = "OnClientCommandExecuted"
        control.OnClientPasteHtml = "OnClientPasteHtml"
        control.StripFormattingOnPaste = CType(0, Global.Telerik.Web.UI.EditorStripFormattingOptions)
        control.NewLineMode = CType(2, Global.Telerik.Web.UI.EditorNewLineModes)
        control.StripFormattingOptions = CType(1300, Global.Telerik.Web.UI.EditorStripFormattingOptions)
        control.ContentFilters = CType(57341, Global.Telerik.Web.UI.EditorFilters)
        control.ContentAreaMode = CType(2, Global.Telerik.Web.UI.EditorContentAreaMode)
        control.ToolsFile = "~/Resources/RadEditor_Settings/TelericReportToolSet.xml"
        control.ContentAreaCssFile = "~/Resources/RadEditor_Settings/EstiloPorDefeitoEditor.css"
        Return control
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControltxt_errosAlteracaoDados() As TextBox
        Dim activator As IServiceProvider = Nothing
        Dim control As TextBox
        If activator IsNot Nothing Then
            control = CType(activator.GetService(GetType(TextBox)), TextBox)
        Else
            control = New TextBox()
        End If
        Me.txt_errosAlteracaoDados = control
        control.ApplyStyleSheetSkin(Me)
        control.ID = "txt_errosAlteracaoDados"
        control.ReadOnly = True
        control.CssClass = "AvisoErro"
        Return control
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlDisparaVerificacaoNome() As Button
        Dim activator As IServiceProvider = Nothing
        Dim control As Button
        If activator IsNot Nothing Then
            control = CType(activator.GetService(GetType(Button)), Button)
        Else
            control = New Button()
        End If
        Me.DisparaVerificacaoNome = control
        control.ApplyStyleSheetSkin(Me)
        control.ID = "DisparaVerificacaoNome"
        control.BorderStyle = BorderStyle.None
        control.Width = New Unit(5.0, UnitType.Pixel)
        control.Height = New Unit(5.0, UnitType.Pixel)
        control.BackColor = Global.System.Drawing.Color.White
        control.Text = " "
        Return control
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlform1() As HtmlForm
        Dim activator As IServiceProvider = Nothing
        Dim control As HtmlForm
        If activator IsNot Nothing Then
            control = CType(activator.GetService(GetType(HtmlForm)), HtmlForm)
        Else
            control = New HtmlForm()
        End If
        Me.form1 = control
        control.ID = "form1"
        control.Visible = True
        Dim nameLabel As Label = Me.__BuildControlLabel2()
        Dim checkNameButton As Button
        Dim nameTextBox As TextBox
        Dim duplicateButton As Button
        Dim subjectLabel As Label
        Dim subjectTextBox As TextBox
        Dim saveButton As Button
        Dim scriptManager As Global.Telerik.Web.UI.RadScriptManager
        Dim editor As Global.Telerik.Web.UI.RadEditor
        Dim errorsTextBox As TextBox
        Dim parser As IParserAccessor = control
        parser.AddParsedSubObject(nameLabel)
        nameTextBox = Me.__BuildControltxt_nomeTemplate()
        parser.AddParsedSubObject(nameTextBox)
        duplicateButton = Me.__BuildControlbtDuplicar()
        parser.AddParsedSubObject(duplicateButton)
        subjectLabel = Me.__BuildControlLabel1()
        parser.AddParsedSubObject(subjectLabel)
        subjectTextBox = Me.__BuildControltxt_assuntoTemplate()
        parser.AddParsedSubObject(subjectTextBox)
        saveButton = Me.__BuildControlbtGuardar()
        parser.AddParsedSubObject(saveButton)
        scriptManager = Me.__BuildControlRadScriptManager1()
        parser.AddParsedSubObject(scriptManager)
        editor = Me.__BuildControlRadEditor1()
        parser.AddParsedSubObject(editor)
        errorsTextBox = Me.__BuildControltxt_errosAlteracaoDados()
        parser.AddParsedSubObject(errorsTextBox)
        checkNameButton = Me.__BuildControlDisparaVerificacaoNome()
        parser.AddParsedSubObject(checkNameButton)
        control.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Renderform1))
        Return control
    End Function

    Private Sub __Renderform1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        __w.Write(vbCrLf & "        <div class=""CriarOficio"">" & vbCrLf & "            ")
        parameterContainer.Controls(0).RenderControl(__w)
        __w.Write(vbCrLf & "            &nbsp;" & vbCrLf & "            ")
        parameterContainer.Controls(1).RenderControl(__w)
        __w.Write(vbCrLf & "            ")
        parameterContainer.Controls(2).RenderControl(__w)
        __w.Write(vbCrLf & "            ")
        parameterContainer.Controls(3).RenderControl(__w)
        __w.Write(vbCrLf & "            ")
        parameterContainer.Controls(4).RenderControl(__w)
        __w.Write(vbCrLf & "            ")
        parameterContainer.Controls(5).RenderControl(__w)
        __w.Write(vbCrLf & "        </div>" & vbCrLf & "        ")
        parameterContainer.Controls(6).RenderControl(__w)
        __w.Write(vbCrLf & "        <div id=""Esq"" >" & vbCrLf & "            ")
        parameterContainer.Controls(7).RenderControl(__w)
        __w.Write(vbCrLf & "            <div style=""height: 45px"">" & vbCrLf & "                ")
        parameterContainer.Controls(8).RenderControl(__w)
        __w.Write(vbCrLf & "                ")
        parameterContainer.Controls(9).RenderControl(__w)
        __w.Write(vbCrLf & "            </div>" & vbCrLf & "        </div>" & vbCrLf & "        <script>" & vbCrLf & "            $(""#txt_nomeTemplate"").blur(function () {" & vbCrLf & "                $(""#DisparaVerificacaoNome"").trigger(""click"");" & vbCrLf & "            });" & vbCrLf & "        </script>" & vbCrLf & "        <script type=""text/javascript"" src=""")
        __w.Write(RootPath)
        __w.Write("/Resources/RadEditor_Settings/TabHandling.js""></script>    " & vbCrLf & "        <script type=""text/javascript"" src=""")
        __w.Write(RootPath)
        Me.WriteUTF8ResourceString(__w, 3014, 3455, False)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As controlos_editormodelos_aspx)
        Me.InitializeCulture()
        Dim head As HtmlHead
        Dim form As HtmlForm
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<!DOCTYPE html >" & vbCrLf & "<html>" & vbCrLf))
        head = Me.__BuildControl__control2()
        parser.AddParsedSubObject(head)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body style=""height: 510px;"">" & vbCrLf & "    "))
        form = Me.__BuildControlform1()
        parser.AddParsedSubObject(form)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </body>" & vbCrLf & "    </html>" & vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(controlos_editormodelos_aspx.__stringResource, 0)
        Me.__BuildControlTree(Me)
        Me.AddWrappedFileDependencies(controlos_editormodelos_aspx.__fileDependencies)
        Me.Request.ValidateInput()
    End Sub

    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return 2061061448
    End Function

    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
