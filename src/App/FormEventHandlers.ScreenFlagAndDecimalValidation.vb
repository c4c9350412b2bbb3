' Maps screen and message keys to the enabled flags held on DictionaryAddIn, and handles the
' Validating event of decimal text boxes. Both methods strip every "#" from the key before using
' it, so "#KEY#" and "KEY" are treated alike. The validating handler reads a name from the sender
' through a chain of late-bound property gets. It then pads the text of a decimal-typed advTextBox
' to its configured number of decimals, and reports the name to DictionaryAddIn.MarkChangedByName.
' Both methods swallow any exception, so a failure gives False or leaves the change unreported
' rather than reaching the form.
Imports System.ComponentModel
Imports System.Math
Imports System.Data.Odbc
Imports System.Xml.Serialization

Namespace App
Partial Friend Class FormEventHandlers

    ''' <summary>
    ''' Looks up the enabled flag that DictionaryAddIn holds for the given key by comparing it with
    ''' each known key in turn, and returns False for a key that matches none of them.
    ''' </summary>
    Public Shared Function IsScreenFlagSet(ByVal value As String) As Boolean
        ' Starts as False so that both the Case Else path and an exception raised inside the
        ' Select leave the answer False.
        Dim result As Boolean = False
        ' Removing every "#" lets decorated keys match the plain ones, so for example "#AB#" is
        ' compared as "AB".
        value = Replace(value, "#", "")
        Try
            Select Case value
                ' Each case compares the stripped key with one DictionaryAddIn key and copies that
                ' key's own Enabled flag. Only the first matching case runs, so if two keys held
                ' the same text, only the earlier flag would ever be returned.
                Case DictionaryAddIn.MessageKey01 : result = DictionaryAddIn.MessageKey01Enabled
                Case DictionaryAddIn.MessageKey11 : result = DictionaryAddIn.MessageKey11Enabled
                Case DictionaryAddIn.Choice42 : result = DictionaryAddIn.Choice42Enabled
                Case DictionaryAddIn.Choice44 : result = DictionaryAddIn.Choice44Enabled
                Case DictionaryAddIn.MessageKey48 : result = DictionaryAddIn.MessageKey48Enabled
                Case DictionaryAddIn.ScreenTitleIndexC : result = DictionaryAddIn.ScreenTitleIndexCEnabled
                Case DictionaryAddIn.Choice03 : result = DictionaryAddIn.Choice03Enabled
                Case DictionaryAddIn.Choice04 : result = DictionaryAddIn.Choice04Enabled
                Case DictionaryAddIn.Choice05 : result = DictionaryAddIn.Choice05Enabled
                Case DictionaryAddIn.MessageKey05 : result = DictionaryAddIn.MessageKey05Enabled
                Case DictionaryAddIn.MessageKey03 : result = DictionaryAddIn.MessageKey03Enabled
                Case DictionaryAddIn.MessageKey16 : result = DictionaryAddIn.MessageKey16Enabled
                Case DictionaryAddIn.ScreenTitleProcB : result = DictionaryAddIn.ScreenTitleProcBEnabled
                Case DictionaryAddIn.ScreenTitleProcC : result = DictionaryAddIn.ScreenTitleProcCEnabled
                Case DictionaryAddIn.MessageKey50 : result = DictionaryAddIn.MessageKey50Enabled
                Case DictionaryAddIn.MessageKey09 : result = DictionaryAddIn.MessageKey09Enabled
                Case DictionaryAddIn.MessageKey02 : result = DictionaryAddIn.MessageKey02Enabled
                Case DictionaryAddIn.MessageKey40 : result = DictionaryAddIn.MessageKey40Enabled
                Case DictionaryAddIn.MessageKey04 : result = DictionaryAddIn.MessageKey04Enabled
                Case DictionaryAddIn.MessageKey39 : result = DictionaryAddIn.MessageKey39Enabled
                Case DictionaryAddIn.MessageKey41 : result = DictionaryAddIn.MessageKey41Enabled
                Case DictionaryAddIn.MessageKey43 : result = DictionaryAddIn.MessageKey43Enabled
                Case DictionaryAddIn.MessageKey42 : result = DictionaryAddIn.MessageKey42Enabled
                Case DictionaryAddIn.ExtraScreenTitle : result = DictionaryAddIn.ExtraScreenTitleEnabled
                Case DictionaryAddIn.Choice50 : result = DictionaryAddIn.Choice50Enabled
                Case DictionaryAddIn.MessageKey51 : result = DictionaryAddIn.MessageKey51Enabled
                Case DictionaryAddIn.MessageKey49 : result = DictionaryAddIn.MessageKey49Enabled

                Case DictionaryAddIn.MessageKey33 : result = DictionaryAddIn.MessageKey33Enabled
                Case DictionaryAddIn.ScreenTitleSkipAt : result = DictionaryAddIn.ScreenTitleSkipAtEnabled
                Case DictionaryAddIn.MessageKey32 : result = DictionaryAddIn.MessageKey32Enabled
                Case DictionaryAddIn.ScreenTitleSkipBf : result = DictionaryAddIn.ScreenTitleSkipBfEnabled
                Case DictionaryAddIn.MessageKey32 : result = DictionaryAddIn.MessageKey32Enabled
                Case DictionaryAddIn.MessageKey17 : result = DictionaryAddIn.MessageKey17Enabled
                Case DictionaryAddIn.MessageKey46 : result = DictionaryAddIn.MessageKey46Enabled
                Case DictionaryAddIn.MessageKey29 : result = DictionaryAddIn.MessageKey29Enabled
                Case DictionaryAddIn.MessageKey30 : result = DictionaryAddIn.MessageKey30Enabled
                Case DictionaryAddIn.MessageKey31 : result = DictionaryAddIn.MessageKey31Enabled
                Case DictionaryAddIn.MessageKey15 : result = DictionaryAddIn.MessageKey15Enabled
                Case DictionaryAddIn.MessageKey19 : result = DictionaryAddIn.MessageKey19Enabled
                Case DictionaryAddIn.Choice32 : result = DictionaryAddIn.Choice32Enabled
                Case DictionaryAddIn.Choice33 : result = DictionaryAddIn.Choice33Enabled
                Case DictionaryAddIn.MessageKey44 : result = DictionaryAddIn.MessageKey44Enabled
                Case DictionaryAddIn.MessageKey45 : result = DictionaryAddIn.MessageKey45Enabled
                Case DictionaryAddIn.MessageKey23 : result = DictionaryAddIn.MessageKey23Enabled
                Case DictionaryAddIn.MessageKey24 : result = DictionaryAddIn.MessageKey24Enabled
                Case DictionaryAddIn.Choice18 : result = DictionaryAddIn.Choice18Enabled
                Case DictionaryAddIn.ScreenTitleSkipAu : result = DictionaryAddIn.ScreenTitleSkipAuEnabled

                Case DictionaryAddIn.MessageKey06 : result = DictionaryAddIn.MessageKey06Enabled
                Case DictionaryAddIn.MessageKey18 : result = DictionaryAddIn.MessageKey18Enabled
                Case DictionaryAddIn.Choice48 : result = DictionaryAddIn.Choice48Enabled
                Case DictionaryAddIn.MessageKey20 : result = DictionaryAddIn.MessageKey20Enabled
                Case DictionaryAddIn.ScreenTitleSkipR : result = DictionaryAddIn.ScreenTitleSkipREnabled
                Case DictionaryAddIn.ScreenTitleSkipT : result = DictionaryAddIn.ScreenTitleSkipTEnabled
                Case DictionaryAddIn.MessageKey22 : result = DictionaryAddIn.MessageKey22Enabled
                Case DictionaryAddIn.ScreenTitleSkipS : result = DictionaryAddIn.ScreenTitleSkipSEnabled
                Case DictionaryAddIn.ScreenTitleSkipU : result = DictionaryAddIn.ScreenTitleSkipUEnabled
                Case DictionaryAddIn.ScreenTitleSkipAh : result = DictionaryAddIn.ScreenTitleSkipAhEnabled
                Case DictionaryAddIn.ScreenTitleSkipAd : result = DictionaryAddIn.ScreenTitleSkipAdEnabled
                Case DictionaryAddIn.ScreenTitleSkipAe : result = DictionaryAddIn.ScreenTitleSkipAeEnabled
                Case DictionaryAddIn.MessageKey10 : result = DictionaryAddIn.MessageKey10Enabled
                Case DictionaryAddIn.MessageKey08 : result = DictionaryAddIn.MessageKey08Enabled
                Case DictionaryAddIn.MessageKey07 : result = DictionaryAddIn.MessageKey07Enabled
                Case DictionaryAddIn.MessageKey47 : result = DictionaryAddIn.MessageKey47Enabled

                Case DictionaryAddIn.ScreenTitleMain : result = DictionaryAddIn.ScreenTitleMainEnabled
                Case DictionaryAddIn.MessageKey37 : result = DictionaryAddIn.MessageKey37Enabled
                Case DictionaryAddIn.MessageKey38 : result = DictionaryAddIn.MessageKey38Enabled
                Case DictionaryAddIn.Choice53 : result = DictionaryAddIn.Choice53Enabled
                Case DictionaryAddIn.Choice54 : result = DictionaryAddIn.Choice54Enabled
                Case DictionaryAddIn.Choice55 : result = DictionaryAddIn.Choice55Enabled
                Case DictionaryAddIn.MessageKey12 : result = DictionaryAddIn.MessageKey12Enabled
                Case DictionaryAddIn.MessageKey13 : result = DictionaryAddIn.MessageKey13Enabled
                Case DictionaryAddIn.MessageKey14 : result = DictionaryAddIn.MessageKey14Enabled
                Case DictionaryAddIn.ScreenTitleSkipAm : result = DictionaryAddIn.ScreenTitleSkipAmEnabled
                ' Any key not listed above reports False, the same result the initial value
                ' already gives.
                Case Else
                    result = False
            End Select
        Catch ex As Exception
        End Try

        ' The result is read at return time, after the Try, so a caught exception still returns
        ' whatever was set before it, which is False.
        Return result
    End Function

    ''' <summary>
    ''' PARA EXPRESIONES CON DOS DECIMALES
    ''' </summary>
    ''' <param name="sender">Objeto</param>
    ''' <param name="e">Datos</param>
    Public Shared Sub HandleDecimalValidating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' Any exception from the late-bound reads, the formatting or the mark call ends the
        ' handler silently. e.Cancel is never set, so this handler never blocks focus from leaving
        ' the control.
        Try
            ' Walks five property gets by name on the sender: the first four use the same name
            ' from StringTable and the last uses another. It converts the final value to String
            ' and strips "#", giving the name later passed to MarkChangedByName. If any link in
            ' the chain is missing or Nothing, the resulting exception skips both the formatting
            ' and the marking.
            Dim value As String = Replace(CStr(CallByName(CallByName(CallByName(CallByName(CallByName(sender, StringTable.ReadString(114215), CallType.Get), StringTable.ReadString(114215), CallType.Get), StringTable.ReadString(114215), CallType.Get), StringTable.ReadString(114215), CallType.Get), StringTable.ReadString(793020), CallType.Get)), "#", "")

            ' The type check is exact, so a class derived from advTextBox skips the formatting but
            ' still reaches MarkChangedByName.
            If sender.GetType() Is GetType(daltaDex.advTextBox) Then
                ' The cast exposes DataType and Decimals, which the late-bound chain above does
                ' not use.
                Dim textBox As daltaDex.advTextBox = DirectCast(sender, daltaDex.advTextBox)
                ' A Nothing DataType skips the formatting, because calling Trim on it below would
                ' throw and end the handler before the mark call.
                If textBox.DataType IsNot Nothing Then
                    'DECIMAL
                    If StringTable.ReadString(817369).Contains(textBox.DataType.Trim) And textBox.Decimals > 0 Then
                        ' Val reads only the leading number of the text and always uses "." as the
                        ' decimal point, whatever the culture. So "12.5kg" gives 12.5, and text
                        ' with no leading digits gives 0. The format is the StringTable prefix
                        ' followed by one "0" per decimal, so Decimals = 2 appends "00" to it.
                        ' Writing Text here replaces what the user typed with the formatted value.
                        textBox.Text = Val(textBox.Text).ToString(StringTable.ReadString(817424) + New String("0"c, textBox.Decimals))
                    End If
                End If
            End If

            ' Runs for every sender type after any reformatting, so the name is reported even when
            ' the text was left untouched.
            DictionaryAddIn.MarkChangedByName(value)
        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace
