' Gathers template options from radio buttons and checkboxes. When the user confirms, it copies
' each control's state into members reached through the CO_advTitaniumGP_TitaniumGP class, then
' closes. The caller must set CO_bUpdate before the form loads, because the Load handler reads it
' to show or hide the update option. Selecting or deselecting the extended option enables, or
' clears and disables, its two dependent checkboxes. User actions are recorded as macro items, and
' PlayMacroItem replays them by matching a control name and driving that control directly.
Option Explicit On
Option Strict On
Imports System.Text.RegularExpressions
Namespace A
''' <summary>
''' Dialog that asks whether to build a template. On Yes it writes the chosen options to the shared
''' settings on CO_advTitaniumGP_TitaniumGP. The caller reads CO_TemplateAnswer after the dialog closes.
''' </summary>
Public Class CO_advTitaniumGP_frmTemplate
    'Members
    Public CO_TemplateAnswer As Int32
    '
    Public CO_bExtended As Boolean = False
    Public CO_bMultiDoc As Boolean = False
    ''' <summary>
    ''' Read only in the Load handler, so changing it after the form has loaded does not change the
    ''' update option's visibility.
    ''' </summary>
    Public CO_bUpdate As Boolean = False

    Public Sub New()
        CO_InitializeComponent()
    End Sub


#Region "Private Methods "

    Private Sub CO_btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnYes.Click

        RecordMacroItem("Window", "btnOK_Click")

        ' Each flag is assigned in both branches, so a value left over from an earlier use of the
        ' dialog is always overwritten rather than kept.
        If CO_rbExtended.Checked Then
            CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended = True
        Else
            CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended = False
        End If

        If CO_chkMultiDocument.Checked Then
            CO_advTitaniumGP_TitaniumGP.CO_TemplateMultiDocument = True
        Else
            CO_advTitaniumGP_TitaniumGP.CO_TemplateMultiDocument = False
        End If

        If CO_chkAATemplate.Checked Then
            CO_advTitaniumGP_TitaniumGP.CO_TemplateAA = True
        Else
            CO_advTitaniumGP_TitaniumGP.CO_TemplateAA = False
        End If

        If CO_chkExchangeRate.Checked Then
            CO_advTitaniumGP_TitaniumGP.CO_TemplateIncludeExchangeRate = True
        Else
            CO_advTitaniumGP_TitaniumGP.CO_TemplateIncludeExchangeRate = False
        End If

        If CO_rbUpdate.Checked Then
            CO_advTitaniumGP_TitaniumGP.CO_TemplateUpdate = True
        Else
            CO_advTitaniumGP_TitaniumGP.CO_TemplateUpdate = False
        End If
        ' The answer is stored before Close so the caller can still read it once the dialog has
        ' returned.
        CO_TemplateAnswer = 1
        Me.Close()

    End Sub

    Private Sub CO_btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnNo.Click

        RecordMacroItem("Window", "btnCancel_Click")

        CO_TemplateAnswer = 2
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each load resets multi-document and AA to unchecked and selects the regular option, whatever
    ''' the controls held before.
    ''' </summary>
    Private Sub CO_frmTemplate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        CO_chkMultiDocument.Checked = False
        CO_rbRegular.Checked = True
        If CO_bUpdate = True Then
            CO_rbUpdate.Visible = True
        Else
            CO_rbUpdate.Visible = False
        End If

        CO_chkAATemplate.Checked = False
    End Sub


    Private Sub CO_rbExtended_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_rbExtended.CheckedChanged

        RecordMacroItem("Window", "rbExtended_CheckedChanged")

        ' For example, switching from extended back to regular unchecks AA and exchange rate, so a
        ' stale True for either is not written when Yes is clicked.
        If CO_rbExtended.Checked = True Then
            CO_chkAATemplate.Enabled = True
            CO_chkExchangeRate.Enabled = True
        Else
            CO_chkAATemplate.Enabled = False
            CO_chkAATemplate.Checked = False
            CO_chkExchangeRate.Enabled = False
            CO_chkExchangeRate.Checked = False
        End If

    End Sub

    Private Sub CO_rbRegular_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_rbRegular.CheckedChanged

        RecordMacroItem("Window", "rbRegular_CheckedChanged")



    End Sub

    Private Sub CO_rbUpdate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_rbUpdate.CheckedChanged
        RecordMacroItem("Window", "rbUpdate_CheckedChanged")
    End Sub

    Private Sub CO_chkMultiDocument_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_chkMultiDocument.CheckedChanged

        RecordMacroItem("Window", "chkMultiDocument_CheckedChanged")

    End Sub

    Private Sub CO_chkAATemplate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_chkAATemplate.CheckedChanged

        RecordMacroItem("Window", "chkAATemplate_CheckedChanged")

    End Sub

    Private Sub CO_chkExchangeRate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_chkExchangeRate.CheckedChanged

        RecordMacroItem("Window", "chkExchangeRate_CheckedChanged")

    End Sub


#End Region


    ''' <summary>
    ''' The regex captures two runs of letters, digits or the symbols + - * / _ separated by
    ''' whitespace, and only the second is used. For example, text "Window rbExtended" gives group 2
    ''' = "rbExtended".
    ''' </summary>
    Public Overrides Sub PlayMacroItem(ByVal e As Microsoft.Dexterity.Shell.MacroPlaybackEventArgs)

        ' Skips the lookup when another handler has already claimed the item, but the base call
        ' below still runs.
        If e.Handled = False Then
            Dim match As Match
            match = Regex.Match(e.MacroText, "([A-Za-z0-9\+\-\*/_]+)\s+([A-Za-z0-9\+\-\*/_]+)")
            If match.Success Then

                If match.Groups.Count >= 3 Then

                    ' A name that matches no case leaves e.Handled False.
                    Select Case match.Groups(2).Value
                        Case "rbRegular"
                            CO_rbRegular.Focus()
                            CO_rbRegular.Checked = True
                            e.Handled = True
                        Case "rbExtended"
                            CO_rbExtended.Focus()
                            CO_rbExtended.Checked = True
                            e.Handled = True
                        Case "rbUpdate"
                            CO_rbUpdate.Focus()
                            CO_rbUpdate.Checked = True
                            e.Handled = True
                        ' Checkboxes are toggled rather than set, so each replayed item flips the
                        ' current state, while radio buttons are always set to checked.
                        Case "chkMultiDocument"
                            CO_chkMultiDocument.Focus()
                            CO_chkMultiDocument.Checked = Not CO_chkMultiDocument.Checked
                            e.Handled = True
                        Case "chkAATemplate"
                            CO_chkAATemplate.Focus()
                            CO_chkAATemplate.Checked = Not CO_chkAATemplate.Checked
                            e.Handled = True
                        Case "chkIncludeExchangeRate"
                            CO_chkExchangeRate.Focus()
                            CO_chkExchangeRate.Checked = Not CO_chkExchangeRate.Checked
                            e.Handled = True
                        ' PerformClick runs the Yes handler, so playback copies the options and
                        ' closes the form exactly as a real click would.
                        Case "btnYes"
                            CO_btnYes.Focus()
                            CO_btnYes.PerformClick()
                            e.Handled = True
                        Case "btnNo"
                            CO_btnNo.Focus()
                            CO_btnNo.PerformClick()
                            e.Handled = True
                    End Select

                End If

            End If

        End If
        'base is called if the event is handled or unhandled
        MyBase.PlayMacroItem(e)

    End Sub

End Class
End Namespace
