// The messages the server sends to the user after a save (ShowSuccess, ShowError), as jQuery UI dialogs.

function showMessageDialog(title, message) {
    $('<div class="messageDialog"></div>').text(message).dialog({
        title: title,
        modal: true,
        buttons: { OK: function () { $(this).dialog('close'); } },
        close: function () { $(this).remove(); }
    });
}

function ShowSuccess(message) {
    showMessageDialog('Success', message);
}

function ShowError(title, message) {
    showMessageDialog(title, message);
}
