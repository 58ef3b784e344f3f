// The damage request page's own script: messages, the entry row's medicine and batch pickers,
// amounts, and the approve-all and reject-all boxes. The server calls ShowError, ResetRepeater,
// BatchCodeReset and keyCodeEnterFocusNext after each (asynchronous) postback.

// A field of the entry row (the list's footer), by its server ID.
function entryField(name) {
    return $('[id^="Rptr_DamageList_"][id$="_' + name + '"]');
}

function ShowError(kind, text) {
    $('#divErrorMessage').stop(true, true).text(text)
        .css({ color: kind === 'Info' ? 'green' : 'red', fontWeight: 'bold' }).show().delay(4000).fadeOut('slow');
}

// Shows numbers in .decimalCount fields with the hospital's number of decimals.
function formatDecimals() {
    var decimals = parseInt($('#hfDecimalCount').val(), 10) || 0;
    $('.decimalCount').each(function () {
        var field = $(this), isInput = field.is('input'), value = isInput ? field.val() : field.text();
        if ($.trim(value) === '' || isNaN(value)) return;
        value = parseFloat(value).toFixed(decimals);
        if (isInput) field.val(value); else field.text(value);
    });
}

function CalcAmount() {
    var qty = parseFloat(entryField('txt_qty').val()), rate = parseFloat(entryField('txt_rate').val());
    entryField('txt_amount').val(isNaN(qty) || isNaN(rate) ? '' : qty * rate);
    formatDecimals();
}

function numDotOnly(event) {
    var key = String.fromCharCode(event.which || event.keyCode);
    if (key === '.') return (event.target || event.srcElement).value.indexOf('.') < 0;
    return /[0-9]/.test(key) || event.which === 0 || event.which === 8;
}

function clearBatch() {
    $.each(['hdnFooterBatchCode', 'txt_batchCode', 'txt_expDate', 'span_batchQty', 'hdnFooterBatchQty',
            'txt_type', 'hdnFootertypeCode', 'txt_rate', 'txt_amount'], function (i, name) { entryField(name).val(''); });
}

// The batch picker: the picked medicine's batches in the session's outlet.
function BatchCodeReset() {
    $('.clsBatchDictList').autocomplete({
        minLength: 0,
        source: function (request, response) {
            $.getJSON('CSSDItemSearch.ashx', { item: entryField('hdnFooterMedCode').val() }, response);
        },
        select: function (event, ui) {
            var batch = ui.item;
            entryField('hdnFooterBatchCode').val(batch.value);
            entryField('txt_expDate').val(batch.expDate);
            entryField('span_batchQty').val(batch.qty);
            entryField('hdnFooterBatchQty').val(batch.qty);
            entryField('txt_type').val(batch.type);
            entryField('hdnFootertypeCode').val(batch.typeCode);
            entryField('txt_rate').val(batch.rate);
            CalcAmount();
        }
    }).off('focus.batch').on('focus.batch', function () { $(this).autocomplete('search', ''); });
}

// Sets the entry row up anew after the list is bound: the medicine picker, the batch picker and the numbers.
function ResetRepeater() {
    $('.clsDictList').autocomplete({
        minLength: 1,
        source: 'CSSDItemSearch.ashx',
        select: function (event, ui) {
            entryField('hdnFooterMedCode').val(ui.item.code);
            clearBatch();
        }
    });
    BatchCodeReset();
    formatDecimals();
}

// Enter moves to the next .jumpFocusToNext field instead of posting the form.
function keyCodeEnterFocusNext() {
    $('.jumpFocusToNext').off('keydown.next').on('keydown.next', function (event) {
        if (event.which !== 13) return true;
        var fields = $('.jumpFocusToNext:visible');
        fields.eq(fields.index(this) + 1).focus();
        return false;
    });
}

// Runs after the page loads and after every UpdatePanel refresh, a refused Save's too: the entry row's
// pickers are set up anew, and the list of earlier requests shows in new-request mode, that is while
// the entry grid is shown.
function pageLoad() {
    if ($('#div_DamageList').is(':visible')) $('#div_damageHist').show();
    ResetRepeater();
}

$(document).on('click', '[id$="StoreReqImagebtnAdd"]', function () {
    // Disabled fields are not posted: the entry row's filled-in values go with the Add, read-only.
    $(this).closest('tr').find('input:disabled').prop('disabled', false).prop('readonly', true);
});
$(document).on('change', '.chkAllApproved', function () { $('.chkboxAppClass').prop('checked', this.checked); });
$(document).on('change', '.chkAllRejected', function () { $('.chkboxRejClass').prop('checked', this.checked); });
