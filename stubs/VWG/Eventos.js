/* Stand-in for the client side of the Visual WebGui host that embeds the letter editor:
   events raised in the editor's frame are handed to the parent window (index.html). */
var VWG = {
    Events: {
        porEnviar: [],
        CreateEvent: function (id, nome) {
            var evento = { id: id, nome: nome, atributos: {} };
            VWG.Events.porEnviar.push(evento);
            return evento;
        },
        SetEventAttribute: function (evento, nome, valor) {
            evento.atributos[nome] = valor;
        },
        RaiseEvents: function () {
            window.parent.postMessage(VWG.Events.porEnviar, "*");
            VWG.Events.porEnviar = [];
        }
    }
};
