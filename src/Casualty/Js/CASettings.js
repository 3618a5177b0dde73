// Casualty Settings: the tabs, the footer buttons of the open tab, and the Alt+S save functions.

// The footer shows the save and close buttons of the open tab: Pharmacy Marking (tab5) has its own.
function showFooterButtons(panelId) {
    var pharmacy = panelId === 'tab5';
    $('#btnSaveDefaultPharm, #btnCloseDefaultpharm').toggle(pharmacy);
    $('#btSave, #btClose').toggle(!pharmacy);
}

function SaveCASettings() {
    document.getElementById('btSave').click();
}

function EditCasualtyPharmacySettings() {
    document.getElementById('btnSaveDefaultPharm').click();
}

$(document).ready(function () {
    var tabs = $('#form1');
    tabs.tabs({
        create: function (event, ui) { showFooterButtons(ui.panel.attr('id')); },
        activate: function (event, ui) { showFooterButtons(ui.newPanel.attr('id')); }
    });
    // A click on a tab's list item, as the server sends for $('#tabDefaultPharmacy').click(), opens its tab.
    tabs.find('> ul > li').click(function () {
        tabs.tabs('option', 'active', $(this).index());
    });
    // The Close buttons close the settings window instead of posting back.
    $('#btClose, #btnCloseDefaultpharm').each(function () {
        this.onclick = function () {
            window.close();
            return false;
        };
    });
});
