' Three helpers on the designer form. The first maps an upper-cased, right-trimmed page title to a
' result string read from StringTable, and falls back to a default entry. The second puts the text
' of the selected cmbTabImage item into the image key of the first page of tabControlDemo, then
' repaints panelDesigner. The third snaps a requested size to one of three steps and sets both the
' tabControlDemo width and the cmbElasticWindowSize index. Every exception inside the Try blocks
' is swallowed, so callers get the default value or a partial update.
Namespace App
Partial Friend Class ControlDesignerForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the default string unless the normalized title equals one of the case strings. Many
    ''' titles share a result: for example, titles matching keys 787409 and 787426 both return the
    ''' string at key 3939342. A null title makes ToUpper throw, and the Catch returns the default.
    ''' </summary>
    Private Function LookupCodeValue(ByVal pageTitle As String) As String
        ' The default is read before the Try. It is the value the Catch returns, but an exception
        ' thrown by this read is not caught here and reaches the caller.
        Dim imagePath As String = StringTable.ReadString(3939277)
        Try
            ' Only trailing whitespace is removed, so a title with leading spaces matches no case.
            ' ToUpper uses the current culture. Under binary comparison, matches depend on the
            ' table strings being stored in this same upper-case, right-trimmed form.
            pageTitle = pageTitle.ToUpper.TrimEnd()
            ' Cases are tested top to bottom and each case expression reads the table when it is
            ' reached. The first equal string wins. Titles that match late cost more reads, and an
            ' unmatched title reads every case key before falling through to the default.
            Select Case pageTitle
                Case StringTable.ReadString(786992)
                    imagePath = StringTable.ReadString(792922)
                Case StringTable.ReadString(106183)
                    imagePath = StringTable.ReadString(3939294)
                Case StringTable.ReadString(786958)
                    imagePath = StringTable.ReadString(3939319)
                Case StringTable.ReadString(787409)
                    imagePath = StringTable.ReadString(3939342)
                Case StringTable.ReadString(787426)
                    imagePath = StringTable.ReadString(3939342)
                Case StringTable.ReadString(788133)
                    imagePath = StringTable.ReadString(3939319)
                Case StringTable.ReadString(788118)
                    imagePath = StringTable.ReadString(3939319)
                Case StringTable.ReadString(787492)
                    imagePath = StringTable.ReadString(3939319)
                Case StringTable.ReadString(3939365)
                    imagePath = StringTable.ReadString(3939380)
                Case StringTable.ReadString(787812)
                    imagePath = StringTable.ReadString(3939319)
                Case StringTable.ReadString(787870)
                    imagePath = StringTable.ReadString(3939342)
                Case StringTable.ReadString(787778)
                    imagePath = StringTable.ReadString(3939319)
                Case StringTable.ReadString(787682)
                    imagePath = StringTable.ReadString(3939401)
                Case StringTable.ReadString(787041)
                    imagePath = StringTable.ReadString(3939342)
                Case StringTable.ReadString(819186)
                    imagePath = StringTable.ReadString(3939342)
                Case StringTable.ReadString(787761)
                    imagePath = StringTable.ReadString(3939319)
                Case StringTable.ReadString(3407029)
                    imagePath = StringTable.ReadString(3939401)
                Case StringTable.ReadString(787107)
                    imagePath = StringTable.ReadString(3939401)
                Case StringTable.ReadString(787392)
                    imagePath = StringTable.ReadString(3939342)
                Case StringTable.ReadString(787443)
                    imagePath = StringTable.ReadString(792922)
                Case StringTable.ReadString(787058)
                    imagePath = StringTable.ReadString(792922)
                Case StringTable.ReadString(788034)
                    imagePath = StringTable.ReadString(3939319)
                Case StringTable.ReadString(787209)
                    imagePath = StringTable.ReadString(3939319)
                Case StringTable.ReadString(788049)
                    imagePath = StringTable.ReadString(792922)
                Case StringTable.ReadString(788247)
                    imagePath = StringTable.ReadString(792922)
                Case StringTable.ReadString(787909)
                    imagePath = StringTable.ReadString(3939319)
                Case StringTable.ReadString(786901)
                    imagePath = StringTable.ReadString(3939424)
                Case StringTable.ReadString(787124)
                    imagePath = StringTable.ReadString(3939401)
                Case StringTable.ReadString(787836)
                    imagePath = StringTable.ReadString(792922)
                Case StringTable.ReadString(786975)
                    imagePath = StringTable.ReadString(792922)
                Case StringTable.ReadString(787550)
                    imagePath = StringTable.ReadString(792922)
                Case StringTable.ReadString(787307)
                    imagePath = StringTable.ReadString(792922)
                Case StringTable.ReadString(787853)
                    imagePath = StringTable.ReadString(792922)
                Case StringTable.ReadString(787141)
                    imagePath = StringTable.ReadString(3939445)
                Case StringTable.ReadString(787158)
                    imagePath = StringTable.ReadString(3939342)
                Case StringTable.ReadString(788299)
                    imagePath = StringTable.ReadString(3939401)
                Case StringTable.ReadString(786939)
                    imagePath = StringTable.ReadString(3939401)
                Case StringTable.ReadString(786916)
                    imagePath = StringTable.ReadString(3939468)
                Case StringTable.ReadString(787324)
                    imagePath = StringTable.ReadString(792922)
                Case StringTable.ReadString(3939489)
                    imagePath = StringTable.ReadString(792922)
                Case StringTable.ReadString(788213)
                    imagePath = StringTable.ReadString(3939319)
                Case StringTable.ReadString(787793)
                    imagePath = StringTable.ReadString(3939319)
                Case StringTable.ReadString(787578)
                    imagePath = StringTable.ReadString(3939496)
                Case StringTable.ReadString(787595)
                    imagePath = StringTable.ReadString(3939496)
                Case StringTable.ReadString(787509)
                    imagePath = StringTable.ReadString(3939496)
                Case StringTable.ReadString(787744)
                    imagePath = StringTable.ReadString(3939445)
                Case StringTable.ReadString(787729)
                    imagePath = StringTable.ReadString(3939319)
                Case StringTable.ReadString(787226)
                    imagePath = StringTable.ReadString(3939319)
                Case StringTable.ReadString(787969)
                    imagePath = StringTable.ReadString(3939342)
                Case StringTable.ReadString(787612)
                    imagePath = StringTable.ReadString(792922)
                Case StringTable.ReadString(788158)
                    imagePath = StringTable.ReadString(3939319)
                Case StringTable.ReadString(787258)
                    imagePath = StringTable.ReadString(3939319)
                Case StringTable.ReadString(787629)
                    imagePath = StringTable.ReadString(792922)
                Case StringTable.ReadString(787175)
                    imagePath = StringTable.ReadString(3939342)
                Case StringTable.ReadString(787341)
                    imagePath = StringTable.ReadString(3939519)
                Case StringTable.ReadString(787075)
                    imagePath = StringTable.ReadString(3939542)
                Case StringTable.ReadString(787090)
                    imagePath = StringTable.ReadString(792922)
                Case StringTable.ReadString(787241)
                    imagePath = StringTable.ReadString(3939319)
                Case StringTable.ReadString(787358)
                    imagePath = StringTable.ReadString(792922)
                Case StringTable.ReadString(787290)
                    imagePath = StringTable.ReadString(3939565)
                Case StringTable.ReadString(787275)
                    imagePath = StringTable.ReadString(792922)
                Case StringTable.ReadString(787007)
                    imagePath = StringTable.ReadString(3939588)
                Case StringTable.ReadString(787924)
                    imagePath = StringTable.ReadString(3939319)
                Case StringTable.ReadString(788230)
                    imagePath = StringTable.ReadString(3939445)
                Case StringTable.ReadString(787699)
                    imagePath = StringTable.ReadString(3939615)
                Case StringTable.ReadString(801640)
                    imagePath = StringTable.ReadString(3939638)
                Case StringTable.ReadString(787458)
                    imagePath = StringTable.ReadString(3939342)
                Case StringTable.ReadString(787475)
                    imagePath = StringTable.ReadString(3939342)
                Case StringTable.ReadString(787192)
                    imagePath = StringTable.ReadString(3939319)
                Case StringTable.ReadString(788336)
                    imagePath = StringTable.ReadString(792922)
                Case StringTable.ReadString(788353)
                    imagePath = StringTable.ReadString(3939319)
                Case StringTable.ReadString(788372)
                    imagePath = StringTable.ReadString(3939661)
                Case StringTable.ReadString(788403)
                    imagePath = StringTable.ReadString(792922)
            End Select
            ' Reached for both a matched title and an unmatched one. In the unmatched case,
            ' imagePath still holds the default from key 3939277.
            Return imagePath
        Catch ex As Exception
            ' An exception thrown while the cases are evaluated happens before any branch assigns
            ' a value, so this returns the default.
            Return imagePath
        End Try
    End Function

    ''' <summary>
    '''  Método utilizado para trocar a imagem da TabPage 0 do tabControlDemo
    ''' </summary>
    Private Sub OnTabImageChanged(sender As Object, e As EventArgs) Handles cmbTabImage.SelectedIndexChanged
        ' A form with no tab pages makes TabPages(0) throw ArgumentOutOfRangeException. That
        ' exception is caught below, so the refresh is skipped and nothing is reported.
        Try
            ' Is and = have equal precedence and bind left to right, so this reads as
            ' (SelectedItem Is Nothing) = False, meaning an item is selected. Clearing the
            ' selection leaves the current image key unchanged.
            If cmbTabImage.SelectedItem Is Nothing = False Then
                ' The key is the display text of the selected item. It only shows an image if the
                ' tab control's ImageList holds an image under that same key.
                Me.tabControlDemo.TabPages(0).ImageKey = cmbTabImage.SelectedItem.ToString()
            End If

            ' Refresh invalidates panelDesigner and its child controls and repaints them at once,
            ' instead of waiting for the next paint message.
            Me.panelDesigner.Refresh()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    '''  Método utilizado para escolher o tamanho padrão do tabControlDemo
    ''' </summary>
    Private Sub ApplyWindowSize(windowSize As Integer)
        Try
            ' The three tests run in sequence, and each later test fails for the value set by an
            ' earlier one. After 220 is set, the test 220 > 220 is false. After 330 is set, the
            ' test 330 >= 440 is false. Reordering these tests could move a value twice.
            If windowSize <= 220 Then
                windowSize = 220
            End If
            ' And evaluates both sides. This is harmless here because both sides are plain
            ' comparisons.
            If windowSize > 220 And windowSize < 440 Then
                windowSize = 330
            End If
            If windowSize >= 440 Then
                windowSize = 440
            End If
            ' After snapping, windowSize is exactly 220, 330 or 440, so one branch always runs.
            ' The demo width is set 10 pixels below the step, so 330 gives 320.
            Select Case windowSize
                Case 220
                    ' The width is set before the index. If cmbElasticWindowSize holds fewer items
                    ' than the index, the assignment throws after the width has already changed,
                    ' and the Catch hides the mismatch.
                    Me.tabControlDemo.Width = 210
                    ' Setting SelectedIndex raises the combo's SelectedIndexChanged event only
                    ' when the index actually changes.
                    Me.cmbElasticWindowSize.SelectedIndex = 0
                Case 330
                    Me.tabControlDemo.Width = 320
                    ' Index 1 is the middle of the three entries, matching the 330 step. Index 0
                    ' goes with 220 and index 2 goes with 440.
                    Me.cmbElasticWindowSize.SelectedIndex = 1
                Case 440
                    ' The largest step sets the width to 430 and selects index 2. Any request of
                    ' 440 or more ends here.
                    Me.tabControlDemo.Width = 430
                    Me.cmbElasticWindowSize.SelectedIndex = 2
            End Select
        Catch ex As Exception

        End Try
    End Sub

End Class
End Namespace
