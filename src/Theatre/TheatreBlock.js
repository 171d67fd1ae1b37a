// Client side of the theatre table block screen: date-time pickers, message dialogs and the
// buttons that post back through the hidden server buttons. The UpdatePanel replaces the
// buttons after each partial postback, so their clicks are bound on the document.

// The formatter bundled in jquery.datetimepicker.full.js reads "h:i A" one hour early; the
// php-date-formatter package's own newer build, loaded after it, reads it right.
$.datetimepicker.setDateFormatter(new DateFormatter());

// The server parses the dates as "dd/MM/yyyy hh:mm tt"; it calls this again after each postback.
function SetDatePicker() {
    $('#txtFromDt, #txtToDt').datetimepicker({ format: 'd/m/Y h:i A' });
}

// type: Info, Warning or Error.
function ShowError(type, message) {
    $('<div></div>').text(message).dialog({
        title: type,
        modal: true,
        resizable: false,
        buttons: { OK: function () { $(this).dialog('close'); } },
        close: function () { $(this).dialog('destroy').remove(); }
    });
}

$(document).on('click', '#btSave', function () { $('#btadSave').click(); });
$(document).on('click', '#btnRelease', function () { $('#btnadRelease').click(); });
$(document).on('click', '#CloseButton', function () { window.close(); });

// Alt+S presses whichever of Block and UnBlock is shown; Alt+O is the Close button's accesskey.
$(document).on('keydown', function (e) {
    if (e.altKey && e.which === 83) {
        e.preventDefault();
        $('#btSave:visible, #btnRelease:visible').click();
    }
});

$(function () { SetDatePicker(); });
