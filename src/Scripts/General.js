// General input helpers of the pages.

// onkeypress of a numeric field: lets only digits through (and control keys such as Backspace).
function numericOnly(e) {
    var code = e.which || e.keyCode;
    return code < 32 || (code >= 48 && code <= 57);
}
