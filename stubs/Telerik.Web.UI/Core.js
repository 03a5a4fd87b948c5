/* Stand-in for the client code of Telerik's RadEditor (see RadEditor.vb): one client
   component for each editor on the page, which $find(id) returns. Needs no jQuery. */
(function () {
    var editores = {};

    function RadEditor(div) {
        var editor = this;
        var campo = div.querySelector("input");
        var area = div.querySelector("iframe");
        var doc = area.contentDocument;

        /* Calls the page function whose name the server set for this client event, if it exists. */
        function dispara(evento, args) {
            var funcao = window[div.getAttribute("data-" + evento)];
            if (typeof funcao === "function") {
                funcao(editor, args);
            }
        }

        function guarda() {
            campo.value = encodeURIComponent(doc.body.innerHTML);
        }

        this.get_document = function () { return doc; };
        this.get_html = function () { return doc.body.innerHTML; };
        this.set_html = function (html) {
            doc.body.innerHTML = html;
            guarda();
        };

        doc.open();
        doc.write("<!DOCTYPE html><html><head><link rel=\"stylesheet\" href=\"" + div.getAttribute("data-css") +
            "\" /></head><body>" + decodeURIComponent(campo.value) + "</body></html>");
        doc.close();
        doc.designMode = "on";
        doc.addEventListener("input", guarda);
        doc.addEventListener("selectionchange", function () { dispara("onclientselectionchange", {}); });
        doc.addEventListener("paste", function () { dispara("onclientpastehtml", {}); });
        campo.form.addEventListener("submit", guarda);

        Array.prototype.forEach.call(div.querySelectorAll(".reToolbar button"), function (botao) {
            botao.addEventListener("mousedown", function (e) { e.preventDefault(); });
            botao.addEventListener("click", function () {
                var comando = botao.getAttribute("data-comando");
                var cancelado = false;
                var args = {
                    get_commandName: function () { return comando; },
                    set_cancel: function (valor) { cancelado = valor; }
                };
                dispara("onclientcommandexecuting", args);
                if (cancelado) {
                    return;
                }
                area.contentWindow.focus();
                doc.execCommand(comando, false, null);
                guarda();
                dispara("onclientcommandexecuted", args);
            });
        });

        editores[div.id] = this;
        dispara("onclientload", {});
    }

    document.addEventListener("DOMContentLoaded", function () {
        var anterior = window.$find;
        window.$find = function (id) {
            return editores[id] || (anterior ? anterior.apply(this, arguments) : null);
        };
        Array.prototype.forEach.call(document.querySelectorAll("div.RadEditor"), function (div) {
            new RadEditor(div);
        });
    });
})();
