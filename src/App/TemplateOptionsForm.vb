' A dialog that, when confirmed, copies its radio-button and check-box states into shared flags on
' DictionaryAddIn, records a numeric choice in _choice and closes. Callers can set
' _showUpdateOption before the form loads to show the update option. On load, the form applies
' fixed defaults and then toggles the option groups once. The picture click toggles them again,
' which also moves and resizes the Yes and No buttons.
Namespace App
Partial Friend Class TemplateOptionsForm

    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Yes sets this to 6 and No sets it to 7, the numeric values of DialogResult.Yes and
    ''' DialogResult.No. It stays 0 if the form closes any other way.
    ''' </summary>
    Public _choice As Integer
    Public _enableDocuments As Boolean = True
    Public _enableFormSettings As Boolean = True
    ''' <summary>
    ''' Read only during Load, so it must be set before the form is shown.
    ''' </summary>
    Public _showUpdateOption As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub btnYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
           Handles btnYes.Click
        ' Each flag mirrors one control, and an unchecked control writes False, so every
        ' confirmation overwrites all six flags.
        If rbAllFields.Checked Then
            DictionaryAddIn.Importing = True
        Else
            DictionaryAddIn.Importing = False
        End If

        If chkMultiDocument.Checked Then
            DictionaryAddIn.gTemplateAddMulti = True
        Else
            DictionaryAddIn.gTemplateAddMulti = False
        End If
        If chkAATemplate.Checked Then
            DictionaryAddIn.gTemplateAllAccount = True
        Else
            DictionaryAddIn.gTemplateAllAccount = False
        End If
        If chkUserDef.Checked Then
            DictionaryAddIn.gTemplateIncludeUserDef = True
        Else
            DictionaryAddIn.gTemplateIncludeUserDef = False
        End If
        If chkExchangeRate.Checked Then
            DictionaryAddIn.gTemplateIncludeExchange = True
        Else
            DictionaryAddIn.gTemplateIncludeExchange = False
        End If
        If rbUpdate.Checked Then
            DictionaryAddIn.gIsUpdate = True
        Else
            DictionaryAddIn.gIsUpdate = False
        End If

        _choice = 6
        Me.Close()

    End Sub

    Private Sub btnNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
           Handles btnNo.Click
        _choice = 7
        Me.Close()
    End Sub

    Private Sub TemplateOptionsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' These defaults are applied on every load, whatever the designer set.
        chkMultiDocument.Checked = True
        rbCommon.Checked = True
        chkAATemplate.Checked = False
        If _showUpdateOption Then
            rbUpdate.Visible = True

        Else
            rbUpdate.Visible = False
        End If

        ' When this flag is set, the multi-document box stays checked from the default above and
        ' cannot be cleared.
        If DictionaryAddIn.gTitaniumDBExists Then
            chkMultiDocument.Enabled = False
        End If

        If LookupHandlers.LookupValue2("SY01400", "DEFPRNTR", DictionaryAddIn.ClientName, "", False, False) = "Titb" Then
            chkUserDef.Checked = True
        End If
        ' The toggle flips visibility, so the groups open in the opposite state to their designer
        ' setting.
        picOptions_Toggle()
    End Sub

    Private Sub rbAllFields_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbAllFields.CheckedChanged
        ' Unchecking on disable means Yes can only save the all-account or exchange flags as True
        ' while all-fields is selected.
        If rbAllFields.Checked Then
            chkAATemplate.Enabled = True
            chkExchangeRate.Enabled = True
        Else
            chkAATemplate.Enabled = False
            chkAATemplate.Checked = False
            chkExchangeRate.Enabled = False
            chkExchangeRate.Checked = False
        End If

    End Sub

    Private Sub picOptions_Click(sender As Object, e As EventArgs) Handles picOptions.Click
        picOptions_Toggle()
    End Sub

    Private Sub picOptions_Toggle()
        ' RotateFlip changes the image in place, so the arrow flips on every toggle. Refresh makes
        ' the change show.
        picOptions.Image.RotateFlip(RotateFlipType.Rotate180FlipNone)
        picOptions.Refresh()
        grpTemplateType.Visible = Not grpTemplateType.Visible
        grpTemplateInclude.Visible = grpTemplateType.Visible
        grpTemplateFields.Visible = grpTemplateType.Visible

        ' Expanded, the buttons sit at y 180 with height 24. Collapsed, they move up to y 100 and
        ' grow to height 37.
        If grpTemplateType.Visible Then
            btnYes.Location = New System.Drawing.Point(271, 180)
            btnNo.Location = New System.Drawing.Point(376, 180)
            btnYes.Size = New System.Drawing.Point(88, 24)
            btnNo.Size = New System.Drawing.Point(88, 24)
        Else
            btnYes.Location = New System.Drawing.Point(271, 100)
            btnNo.Location = New System.Drawing.Point(376, 100)
            btnYes.Size = New System.Drawing.Point(88, 37)
            btnNo.Size = New System.Drawing.Point(88, 37)
        End If
    End Sub

    Private Sub btnHelpControlDesk_Click(sender As Object, e As EventArgs) Handles btnHelpControlDesk.Click
        LookupHandlers.StartProcess("115", "Export_Template_Options")
    End Sub
End Class
End Namespace
