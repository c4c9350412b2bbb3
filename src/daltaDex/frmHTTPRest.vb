' Stores a per-form REST URL: loading fills the text box from the "HTTPRESTURL" setting keyed by
' form name plus "|RESTurl", and Save writes the box's text back under that same key.
Imports App

Namespace daltaDex
Public Class frmHTTPRest


    ''' <summary>
    ''' Must be set before the form loads, because both the lookup and the save build their key from
    ''' it.
    ''' </summary>
    Public sFormName As String

    Private Sub btnURLExpand_Click(sender As Object, e As EventArgs) Handles btnURLExpand.Click
        txtURL.Multiline = Not txtURL.Multiline
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click

        Dim settingName As String = "HTTPRESTURL"
        Dim UIID As String = sFormName & "|RESTurl"

        Dim sResult As String = LookupHandlers.ExecuteWrite(settingName, UIID, "", txtURL.Text, False)

    End Sub

    Private Sub frmHTTPRest_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        txtURL.Text = LookupHandlers.LookupValue2("HTTPRESTURL", sFormName & "|RESTurl", "", "", False, False)

    End Sub
End Class
End Namespace
