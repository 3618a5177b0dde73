// The keyboard shortcuts of the pages, set up on ready by loadShortCutScripts().

// Enter in a field of class jumpFocusToNext moves the focus to the next field.
function loadShortCutScripts() {
    $(document).on('keydown', '.jumpFocusToNext', function (e) {
        if (e.which !== 13) {
            return;
        }
        e.preventDefault();
        var fields = $(':input:visible:enabled:not([type=hidden])');
        fields.eq(fields.index(this) + 1).focus();
    });
}
