/* Tab inside the editor's editing area inserts a tab instead of leaving the editor. */
function OnClientLoad(editor) {
    var doc = editor.get_document();
    doc.addEventListener("keydown", function (e) {
        if (e.key === "Tab") {
            e.preventDefault();
            doc.execCommand("insertText", false, "\t");
        }
    });
}
