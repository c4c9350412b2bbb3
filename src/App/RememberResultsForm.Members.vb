Namespace App
Partial Friend Class RememberResultsForm
    ' The placeholder texts, history-cell prefixes and key fields the form's queries and handlers read.

    ' Placeholders a query text may carry: the server prefix (caracterPesos, cCarEsp) and the
    ' separators (cSerieStd, cLetraNI, cCarApos, cCaracterPesosScript) that the queries swap for
    ' DictionaryAddIn.ServerName2, Tab2 and Space2 before they run. cLetraNI and cCarApos also name
    ' the two history columns the grid hides.
    Private Const caracterPesos As String = "$"
    Private Const cCarEsp As String = "{SRV}"
    Private Const cSerieStd As String = "{TAB}"
    Private Const cCarApos As String = "TGP_Apos"
    Private Const cCaracterPesosScript As String = "{SCRIPT}"
    Private Const cLetraNI As String = "TGP_NI"

    ' A history cell whose text starts with one of these opens the detail lines of its header.
    Private Const cLetraATR As String = "ATR"
    Private Const cLetraNO As String = "NO"

    ' The extension window's tab control, which holds one page per tab and the fields on each.
    Private Const cStrControls As String = "advTabControl"

    ' Key fields that get a lookup button: the item and customer numbers that
    ' dgvPrimaryKeyFields_CellClick opens the host's lookups for.
    Private Shared ReadOnly _lookupKeyFields As String() = {"ITEMNMBR", "CUSTNMBR"}
End Class
End Namespace
