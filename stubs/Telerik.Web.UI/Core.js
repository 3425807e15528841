// Stand-in for Telerik.Web.UI's client core: the RadHtmlChart control, which draws only its plot area.
Type.registerNamespace("Telerik.Web.UI");
window.$telerik = {};

Telerik.Web.UI.RadHtmlChart = function (element) {
    Telerik.Web.UI.RadHtmlChart.initializeBase(this, [element]);
};
Telerik.Web.UI.RadHtmlChart.prototype = {
    initialize: function () {
        Telerik.Web.UI.RadHtmlChart.callBaseMethod(this, "initialize");
        this.repaint();
    },
    repaint: function () {
        var element = this.get_element();
        var size = 'width="' + element.offsetWidth + '" height="' + element.offsetHeight + '"';
        element.innerHTML = '<svg xmlns="http://www.w3.org/2000/svg" style="display:block" ' + size +
            '><rect ' + size + ' fill="#fff" stroke="#ccc"/></svg>';
    }
};
Telerik.Web.UI.RadHtmlChart.registerClass("Telerik.Web.UI.RadHtmlChart", Sys.UI.Control);
