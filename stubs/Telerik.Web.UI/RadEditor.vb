' Stand-in for Telerik's RadEditor and its settings types (see Telerik.Web.UI.vbproj).

Namespace Telerik.Web.UI

    ''' <summary>
    ''' A rich-text editor: a toolbar with the tools of ToolsFile and of Tools, a design-mode
    ''' editing area styled by ContentAreaCssFile, and a hidden field that posts the HTML back
    ''' URI-encoded, so that request validation lets it through. Core.js runs it in the browser.
    ''' </summary>
    Public Class RadEditor
        Inherits WebControl
        Implements IPostBackDataHandler

        Public Property Content As String = ""
        Public Property EditModes As EditModes
        Public Property ToolsFile As String
        Public Property ContentAreaCssFile As String
        Public Property OnClientLoad As String
        Public Property OnClientSelectionChange As String
        Public Property OnClientCommandExecuting As String
        Public Property OnClientCommandExecuted As String
        Public Property OnClientPasteHtml As String
        Public Property StripFormattingOnPaste As EditorStripFormattingOptions
        Public Property StripFormattingOptions As EditorStripFormattingOptions
        Public Property NewLineMode As EditorNewLineModes
        Public Property ContentFilters As EditorFilters
        Public Property ContentAreaMode As EditorContentAreaMode
        Public ReadOnly Property Tools As New EditorToolGroupCollection()
        Public ReadOnly Property TrackChangesSettings As New Editor.TrackChangesSettings()

        ''' <summary>The tools of ToolsFile (its tool elements, by name and text), then those of Tools.</summary>
        Private Function Ferramentas() As IEnumerable(Of EditorTool)
            Dim doFicheiro = From tool In XDocument.Load(MapPathSecure(ToolsFile)).Descendants("tool")
                             Select New EditorTool() With {.Name = tool.@name, .Text = tool.@text}
            Return doFicheiro.Concat(Tools.SelectMany(Function(grupo) grupo.Tools))
        End Function

        Protected Overrides Sub Render(writer As HtmlTextWriter)
            writer.Write("<div id=""{0}"" class=""RadEditor"" data-css=""{1}""", ClientID, ResolveUrl(ContentAreaCssFile))
            Dim eventos As New Dictionary(Of String, String) From {
                {"onclientload", OnClientLoad}, {"onclientselectionchange", OnClientSelectionChange},
                {"onclientcommandexecuting", OnClientCommandExecuting}, {"onclientcommandexecuted", OnClientCommandExecuted},
                {"onclientpastehtml", OnClientPasteHtml}}
            For Each evento In eventos
                writer.Write(" data-{0}=""{1}""", evento.Key, HttpUtility.HtmlAttributeEncode(evento.Value))
            Next
            writer.Write("><div class=""reToolbar"">")
            For Each ferramenta In Ferramentas()
                writer.Write("<button type=""button"" data-comando=""{0}"">{1}</button>",
                             HttpUtility.HtmlAttributeEncode(ferramenta.Name), HttpUtility.HtmlEncode(If(ferramenta.Text, ferramenta.Name)))
            Next
            writer.Write("</div><iframe style=""display: block; width: {0}; height: {1}""></iframe>", Width, Height)
            writer.Write("<input type=""hidden"" name=""{0}"" value=""{1}"" /></div>", UniqueID, Uri.EscapeDataString(Content))
        End Sub

        ''' <summary>
        ''' LoadPostData always returns False here, so the page never calls
        ''' RaisePostDataChangedEvent, and the empty body below never runs. Telerik's RadEditor
        ''' reports a change of content and raises its TextChanged event.
        ''' </summary>
        Public Function LoadPostData(postDataKey As String, postCollection As Specialized.NameValueCollection) As Boolean Implements IPostBackDataHandler.LoadPostData
            Content = Uri.UnescapeDataString(postCollection(postDataKey))
            Return False
        End Function

        Public Sub RaisePostDataChangedEvent() Implements IPostBackDataHandler.RaisePostDataChangedEvent
        End Sub
    End Class

    Public Class EditorTool
        Public Property Name As String
        Public Property Text As String
    End Class

    Public Class EditorToolGroup
        Public Property Tag As String
        Public ReadOnly Property Tools As New EditorToolBaseCollection()
    End Class

    Public Class EditorToolBaseCollection
        Inherits List(Of EditorTool)
    End Class

    Public Class EditorToolGroupCollection
        Inherits List(Of EditorToolGroup)
    End Class

    ''' <summary>
    ''' This stub's EditModes has only Design; Telerik's EditModes also has Html, Preview and All.
    ''' </summary>
    Public Enum EditModes
        Design = 1
    End Enum

    ' The settings below are kept and not acted on.

    <Flags()>
    Public Enum EditorStripFormattingOptions
        None = 0
    End Enum

    Public Enum EditorNewLineModes
        None = 0
    End Enum

    <Flags()>
    Public Enum EditorFilters
        None = 0
    End Enum

    Public Enum EditorContentAreaMode
        None = 0
    End Enum

    Namespace Editor
        Public Class TrackChangesSettings
            Public Property CanAcceptTrackChanges As Boolean
        End Class
    End Namespace

End Namespace
