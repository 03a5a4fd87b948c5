/* Client events of the editor on both pages: the tool "Guardar como modelo" (Guardaroficio)
   hands the text to the host through GuardaTemplate() instead of running as a command. */
function OnClientCommandExecuting(editor, args) {
    if (args.get_commandName() === "Guardaroficio") {
        GuardaTemplate();
        args.set_cancel(true);
    }
}
