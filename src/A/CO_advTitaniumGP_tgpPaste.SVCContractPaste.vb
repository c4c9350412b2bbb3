' Handles a paste of service contract rows from the clipboard. After the feature, license and
' unsaved-window checks, it reads the clipboard into a DataTable and maps the header row onto a
' fixed set of forty-one target column names. Each data row then becomes part of one SQL script.
' Three parallel arrays give each target column its name, type class and length, and those decide
' how every cell is formatted, while a few columns also swap recognised text for fixed codes. The
' script runs on the shared connection between setup commands and returns text through an output
' parameter, which is shown in a success message before the clipboard is cleared; when the
' clipboard holds no table, a template dialog is offered instead.
Imports Microsoft.Dexterity.Bridge
Imports System.Drawing
Imports System.Windows.Forms
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste
    ''' <summary>
    ''' Shared handler with the usual (sender, EventArgs) shape; neither argument is read. Each exit
    ''' path ends in one message or dialog, and only a paste that gets through every SQL command
    ''' clears the clipboard.
    ''' </summary>
    Public Shared Sub CO_SVCContractPaste(ByVal e As Object, ByVal g As System.EventArgs)
        ' Filled by CO_Clipboard2DataTable. Row _Zero holds the pasted headers and each later row
        ' holds one contract's values.
        Dim dt As New DataTable
        Dim o, x As Integer
        Dim sCellValue As String
        Dim sCol As String
        Dim sVal As String
        Dim iRow As Integer
        ' One command object is reused for every statement sent below, and the output parameter is
        ' added to it only for the main script.
        Dim sCom As New SqlClient.SqlCommand
        ' Set before any branch, so the shared template setting already holds the contract value
        ' on every path out of this handler, the template dialog included.
        CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended = _SVCContractTemplateExtended
        ' Both shared flags must equal Enable for this to be True, and then the handler only shows
        ' the red message and does nothing else.
        Dim bShowPasteMessage As Boolean = (CO_advTitaniumGP_TitaniumGP.CO_EnabledCopyPaste = _EnabledCopyPaste.Enable And CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = _rFeatureCopyPaste.Enable)
        If bShowPasteMessage Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(_advTitaniumGP007, _MessageType7, _MessageType, _MessageType9, CStr(_MessageType6), Color.Red, _MessageType10)
        ElseIf Not CO_advTitaniumGP_tgpFunctions.CO_Clipboard2DataTable(dt) Then
            ' Reached when the clipboard could not be read as a table. The template dialog is
            ' shown, and only the result _Template12 goes on to CO_GetFSContract; any other result
            ' ends the handler quietly.
            If CO_advTitaniumGP_tgpFunctions.CO_advTemplate(_advTitaniumGP291, _SVCContract, _MessageType1, _MessageType1, _Template) = _Template12 Then
                CO_advTitaniumGP_tgpPasteTemplates.CO_GetFSContract()
            End If
        ElseIf CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP Then
            ' The disabled and free-version checks come after the clipboard read, so the clipboard
            ' is already parsed into dt before either message blocks the paste.
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(_advTitaniumGP008, _MessageType2, _MessageType, _MessageType9, "", Nothing, _MessageType10)
        ElseIf CO_advTitaniumGP_TitaniumGP.CO_FreeVersion Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(_advTitaniumGP009, _MessageType2, _MessageType, _MessageType9, "", Nothing, _MessageType10)
        Else
            ' Opens the shared connection before the window check. The same call is made again
            ' just before the SQL commands run.
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(_True)
            ' A contract entry window with unsaved edits stops the paste, and the user must save
            ' or clear it first; the clipboard is left as it was.
            If DirectCast(CO_advTitaniumGP_TitaniumGP.CO_tnContractEntryUpdateWindow, WindowProxy).IsChanged Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(_SVCContractUnsaved, _SVCContractTitle, _MessageType, _MessageType9, "", Nothing, _MessageType10)
            Else
                Try
                    ' sRet, sColumnTypes and iRet are parallel: the same index gives the target column
                    ' name, its type class and its length. An entry added to one must be added at
                    ' the same index in the other two, and sRet order is the column order of the
                    ' insert. VB array bounds are inclusive, so each array runs from _Zero through
                    ' _Forty.
                    Dim sRet(_Forty) As String
                    Dim sColumnTypes(_Forty) As String
                    Dim iRet(_Forty) As Integer
                    ' Index _Zero (_SVCContract1) and index _TwentyThree (_SVCContract24) are the
                    ' two names the paste requires to be present as pasted headers.
                    sRet(_Zero) = _SVCContract1
                    sRet(_One) = _SVCContract2
                    sRet(_Two) = _SVCContract3
                    sRet(_Three) = _SVCContract4
                    sRet(_Four) = _SVCContract5
                    sRet(_Five) = _SVCContract6
                    sRet(_Six) = _SVCContract7
                    sRet(_Seven) = _SVCContract8
                    sRet(_Eight) = _SVCContract9
                    sRet(_Nine) = _SVCContract10
                    sRet(_Ten) = _SVCContract11
                    sRet(_Eleven) = _SVCContract12
                    sRet(_Twelve) = _SVCContract13
                    sRet(_Thirteen) = _SVCContract14
                    sRet(_Fourteen) = _SVCContract15
                    sRet(_Fifteen) = _SVCContract16
                    sRet(_Sixteen) = _SVCContract17
                    sRet(_Seventeen) = _SVCContract18
                    sRet(_Eighteen) = _SVCContract19
                    sRet(_Nineteen) = _SVCContract20
                    sRet(_Twenty) = _SVCContract21
                    sRet(_TwentyOne) = _SVCContract22
                    sRet(_TwentyTwo) = _SVCContract23
                    sRet(_TwentyThree) = _SVCContract24
                    sRet(_TwentyFour) = _SVCContract25
                    sRet(_TwentyFive) = _SVCContract26
                    sRet(_TwentySix) = _SVCContract27
                    sRet(_TwentySeven) = _SVCContract28
                    sRet(_TwentyEight) = _SVCContract29
                    sRet(_TwentyNine) = _SVCContract30
                    sRet(_Thirty) = _SVCContract31
                    sRet(_ThirtyOne) = _SVCContract32
                    sRet(_ThirtyTwo) = _SVCContract33
                    sRet(_ThirtyThree) = _SVCContract34
                    sRet(_ThirtyFour) = _SVCContract35
                    sRet(_ThirtyFive) = _SVCContract36
                    sRet(_ThirtySix) = _SVCContract37
                    sRet(_ThirtySeven) = _SVCContract38
                    sRet(_ThirtyEight) = _SVCContract39
                    sRet(_ThirtyNine) = _SVCContract40
                    sRet(_Forty) = _SVCContract41

                    ' Only _sConstantNumeric and _sConstantDateTime get special handling further
                    ' down. Any other value, including _sConstantString, falls to the quoted text
                    ' path both when the cell is prepared and when it is appended.
                    sColumnTypes(_Zero) = _sConstantNumeric
                    sColumnTypes(_One) = _sConstantString
                    sColumnTypes(_Two) = _sConstantString
                    sColumnTypes(_Three) = _sConstantNumeric
                    sColumnTypes(_Four) = _sConstantString
                    sColumnTypes(_Five) = _sConstantString
                    sColumnTypes(_Six) = _sConstantString
                    sColumnTypes(_Seven) = _sConstantNumeric
                    sColumnTypes(_Eight) = _sConstantNumeric
                    sColumnTypes(_Nine) = _sConstantNumeric
                    sColumnTypes(_Ten) = _sConstantNumeric
                    sColumnTypes(_Eleven) = _sConstantNumeric
                    sColumnTypes(_Twelve) = _sConstantNumeric
                    sColumnTypes(_Thirteen) = _sConstantString
                    sColumnTypes(_Fourteen) = _sConstantString
                    ' The date-time entries sit at _Fifteen, _Sixteen, _TwentyFour and _ThirtyTwo;
                    ' these are the cells wrapped in _sDateOpen and _sDateClose.
                    sColumnTypes(_Fifteen) = _sConstantDateTime
                    sColumnTypes(_Sixteen) = _sConstantDateTime
                    sColumnTypes(_Seventeen) = _sConstantNumeric
                    sColumnTypes(_Eighteen) = _sConstantNumeric
                    sColumnTypes(_Nineteen) = _sConstantString
                    sColumnTypes(_Twenty) = _sConstantString
                    sColumnTypes(_TwentyOne) = _sConstantString
                    sColumnTypes(_TwentyTwo) = _sConstantString
                    sColumnTypes(_TwentyThree) = _sConstantString
                    sColumnTypes(_TwentyFour) = _sConstantDateTime
                    sColumnTypes(_TwentyFive) = _sConstantString
                    sColumnTypes(_TwentySix) = _sConstantNumeric
                    sColumnTypes(_TwentySeven) = _sConstantNumeric
                    sColumnTypes(_TwentyEight) = _sConstantNumeric
                    sColumnTypes(_TwentyNine) = _sConstantNumeric
                    sColumnTypes(_Thirty) = _sConstantNumeric
                    sColumnTypes(_ThirtyOne) = _sConstantNumeric
                    sColumnTypes(_ThirtyTwo) = _sConstantDateTime
                    sColumnTypes(_ThirtyThree) = _sConstantNumeric
                    sColumnTypes(_ThirtyFour) = _sConstantString
                    sColumnTypes(_ThirtyFive) = _sConstantNumeric
                    sColumnTypes(_ThirtySix) = _sConstantString
                    sColumnTypes(_ThirtySeven) = _sConstantNumeric
                    sColumnTypes(_ThirtyEight) = _sConstantNumeric
                    sColumnTypes(_ThirtyNine) = _sConstantNumeric
                    sColumnTypes(_Forty) = _sConstantNumeric

                    ' Each length is the limit passed to CO_PrepSql for that column's cell text
                    ' when the value is first prepared.
                    iRet(_Zero) = _SVCLength1
                    iRet(_One) = _SVCLength2
                    iRet(_Two) = _SVCLength3
                    iRet(_Three) = _SVCLength4
                    iRet(_Four) = _SVCLength5
                    iRet(_Five) = _SVCLength6
                    iRet(_Six) = _SVCLength7
                    iRet(_Seven) = _SVCLength8
                    iRet(_Eight) = _SVCLength9
                    iRet(_Nine) = _SVCLength10
                    iRet(_Ten) = _SVCLength11
                    iRet(_Eleven) = _SVCLength12
                    iRet(_Twelve) = _SVCLength13
                    iRet(_Thirteen) = _SVCLength14
                    iRet(_Fourteen) = _SVCLength15
                    iRet(_Fifteen) = _SVCLength16
                    iRet(_Sixteen) = _SVCLength17
                    iRet(_Seventeen) = _SVCLength18
                    iRet(_Eighteen) = _SVCLength19
                    iRet(_Nineteen) = _SVCLength20
                    iRet(_Twenty) = _SVCLength21
                    iRet(_TwentyOne) = _SVCLength22
                    iRet(_TwentyTwo) = _SVCLength23
                    iRet(_TwentyThree) = _SVCLength24
                    iRet(_TwentyFour) = _SVCLength25
                    iRet(_TwentyFive) = _SVCLength26
                    iRet(_TwentySix) = _SVCLength27
                    iRet(_TwentySeven) = _SVCLength28
                    iRet(_TwentyEight) = _SVCLength29
                    iRet(_TwentyNine) = _SVCLength30
                    iRet(_Thirty) = _SVCLength31
                    iRet(_ThirtyOne) = _SVCLength32
                    iRet(_ThirtyTwo) = _SVCLength33
                    iRet(_ThirtyThree) = _SVCLength34
                    iRet(_ThirtyFour) = _SVCLength35
                    iRet(_ThirtyFive) = _SVCLength36
                    iRet(_ThirtySix) = _SVCLength37
                    iRet(_ThirtySeven) = _SVCLength38
                    iRet(_ThirtyEight) = _SVCLength39
                    iRet(_ThirtyNine) = _SVCLength40
                    iRet(_Forty) = _SVCLength41

                    ' Row _Zero is read as the header row, and it stays in dt, but the row loop
                    ' below starts after it and reads only the data rows. Each header, after
                    ' CO_FixColumnName, is tested against _SVCHeader1 to _SVCHeader41 in order,
                    ' and only the first match renames the column. Empty headers and headers that
                    ' match nothing keep their own name, and the script never reads them because
                    ' it only uses sRet names.
                    For o = _Zero To dt.Columns.Count - _One
                        ' The header text goes through CO_FixColumnName before any comparison, so
                        ' the _SVCHeader lists are matched against the fixed-up form of the header
                        ' and not the raw text. dt.Rows(_Zero) throws if the table has no rows,
                        ' and that exception lands in the Catch.
                        sCol = CStr(CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dt.Rows(_Zero)(o).ToString))
                        If _SVCHeader1.Contains(sCol) And sCol.Length > _Zero Then
                            ' Renaming changes only the column's name, so the pasted data stays in
                            ' place and is later read by its sRet name. If two pasted headers
                            ' match the same list, the second rename gives a duplicate name,
                            ' DataTable throws, and the Catch reports it.
                            dt.Columns(o).ColumnName = _SVCContract1
                        ElseIf _SVCHeader2.Contains(sCol) And sCol.Length > _Zero Then
                            dt.Columns(o).ColumnName = _SVCContract2
                        ElseIf _SVCHeader3.Contains(sCol) And sCol.Length > _Zero Then
                            dt.Columns(o).ColumnName = _SVCContract3
                        ElseIf _SVCHeader4.Contains(sCol) And sCol.Length > _Zero Then
                            dt.Columns(o).ColumnName = _SVCContract4
                        ElseIf _SVCHeader5.Contains(sCol) And sCol.Length > _Zero Then
                            dt.Columns(o).ColumnName = _SVCContract5
                        ElseIf _SVCHeader6.Contains(sCol) And sCol.Length > _Zero Then
                            dt.Columns(o).ColumnName = _SVCContract6
                        ElseIf _SVCHeader7.Contains(sCol) And sCol.Length > _Zero Then
                            dt.Columns(o).ColumnName = _SVCContract7
                        ElseIf _SVCHeader8.Contains(sCol) And sCol.Length > _Zero Then
                            dt.Columns(o).ColumnName = _SVCContract8
                        ElseIf _SVCHeader9.Contains(sCol) And sCol.Length > _Zero Then
                            dt.Columns(o).ColumnName = _SVCContract9
                        ElseIf _SVCHeader10.Contains(sCol) And sCol.Length > _Zero Then
                            dt.Columns(o).ColumnName = _SVCContract10
                        ElseIf _SVCHeader11.Contains(sCol) And sCol.Length > _Zero Then
                            dt.Columns(o).ColumnName = _SVCContract11
                        ElseIf _SVCHeader12.Contains(sCol) And sCol.Length > _Zero Then
                            dt.Columns(o).ColumnName = _SVCContract12
                        ElseIf _SVCHeader13.Contains(sCol) And sCol.Length > _Zero Then
                            dt.Columns(o).ColumnName = _SVCContract13
                        ElseIf _SVCHeader14.Contains(sCol) And sCol.Length > _Zero Then
                            dt.Columns(o).ColumnName = _SVCContract14
                        ElseIf _SVCHeader15.Contains(sCol) And sCol.Length > _Zero Then
                            dt.Columns(o).ColumnName = _SVCContract15
                        ElseIf _SVCHeader16.Contains(sCol) And sCol.Length > _Zero Then
                            dt.Columns(o).ColumnName = _SVCContract16
                        ElseIf _SVCHeader17.Contains(sCol) And sCol.Length > _Zero Then
                            dt.Columns(o).ColumnName = _SVCContract17
                        ElseIf _SVCHeader18.Contains(sCol) And sCol.Length > _Zero Then
                            dt.Columns(o).ColumnName = _SVCContract18
                        ElseIf _SVCHeader19.Contains(sCol) And sCol.Length > _Zero Then
                            dt.Columns(o).ColumnName = _SVCContract19
                        ElseIf _SVCHeader20.Contains(sCol) And sCol.Length > _Zero Then
                            dt.Columns(o).ColumnName = _SVCContract20
                        ElseIf _SVCHeader21.Contains(sCol) And sCol.Length > _Zero Then
                            dt.Columns(o).ColumnName = _SVCContract21
                        ElseIf _SVCHeader22.Contains(sCol) And sCol.Length > _Zero Then
                            dt.Columns(o).ColumnName = _SVCContract22
                        ElseIf _SVCHeader23.Contains(sCol) And sCol.Length > _Zero Then
                            dt.Columns(o).ColumnName = _SVCContract23
                        ElseIf _SVCHeader24.Contains(sCol) And sCol.Length > _Zero Then
                            dt.Columns(o).ColumnName = _SVCContract24
                        ElseIf _SVCHeader25.Contains(sCol) And sCol.Length > _Zero Then
                            dt.Columns(o).ColumnName = _SVCContract25
                        ElseIf _SVCHeader26.Contains(sCol) And sCol.Length > _Zero Then
                            dt.Columns(o).ColumnName = _SVCContract26
                        ElseIf _SVCHeader27.Contains(sCol) And sCol.Length > _Zero Then
                            dt.Columns(o).ColumnName = _SVCContract27
                        ElseIf _SVCHeader28.Contains(sCol) And sCol.Length > _Zero Then
                            dt.Columns(o).ColumnName = _SVCContract28
                        ElseIf _SVCHeader29.Contains(sCol) And sCol.Length > _Zero Then
                            dt.Columns(o).ColumnName = _SVCContract29
                        ElseIf _SVCHeader30.Contains(sCol) And sCol.Length > _Zero Then
                            dt.Columns(o).ColumnName = _SVCContract30
                        ElseIf _SVCHeader31.Contains(sCol) And sCol.Length > _Zero Then
                            dt.Columns(o).ColumnName = _SVCContract31
                        ElseIf _SVCHeader32.Contains(sCol) And sCol.Length > _Zero Then
                            dt.Columns(o).ColumnName = _SVCContract32
                        ElseIf _SVCHeader33.Contains(sCol) And sCol.Length > _Zero Then
                            dt.Columns(o).ColumnName = _SVCContract33
                        ElseIf _SVCHeader34.Contains(sCol) And sCol.Length > _Zero Then
                            dt.Columns(o).ColumnName = _SVCContract34
                        ElseIf _SVCHeader35.Contains(sCol) And sCol.Length > _Zero Then
                            dt.Columns(o).ColumnName = _SVCContract35
                        ElseIf _SVCHeader36.Contains(sCol) And sCol.Length > _Zero Then
                            dt.Columns(o).ColumnName = _SVCContract36
                        ElseIf _SVCHeader37.Contains(sCol) And sCol.Length > _Zero Then
                            dt.Columns(o).ColumnName = _SVCContract37
                        ElseIf _SVCHeader38.Contains(sCol) And sCol.Length > _Zero Then
                            dt.Columns(o).ColumnName = _SVCContract38
                        ElseIf _SVCHeader39.Contains(sCol) And sCol.Length > _Zero Then
                            dt.Columns(o).ColumnName = _SVCContract39
                        ElseIf _SVCHeader40.Contains(sCol) And sCol.Length > _Zero Then
                            dt.Columns(o).ColumnName = _SVCContract40
                        ElseIf _SVCHeader41.Contains(sCol) And sCol.Length > _Zero Then
                            dt.Columns(o).ColumnName = _SVCContract41
                        End If
                    Next

                    ' Both required columns must have been matched from the pasted headers. The
                    ' Return leaves the handler from inside the Try, so no SQL runs and the
                    ' clipboard is kept.
                    If dt.Columns.IndexOf(_SVCContract1) = -_One Or dt.Columns.IndexOf(_SVCContract24) = -_One Then
                        CO_advTitaniumGP_TitaniumGP.CO_advMessage(_SVCContractColumns, _SVCContractTitle, _MessageType, _MessageType9, "", Nothing, _MessageType10)
                        Return
                    End If

                    ' Every sRet name missing from the paste is added as an empty column. Its
                    ' cells hold DBNull, whose ToString is an empty string, so the row loop can
                    ' read every target name with Item and never fail on a missing column. For
                    ' example, a paste that has only the two required headers gets each of the
                    ' other sRet names added here.
                    For o = _Zero To sRet.Length - _One
                        If dt.Columns.IndexOf(sRet(o)) = -_One Then
                            dt.Columns.Add(sRet(o))
                        End If
                    Next

                    ' Accumulates the whole script as one string: three opening parts, one block
                    ' per data row, then three closing parts, all sent in a single
                    ' ExecuteNonQuery.
                    Dim sLTdt As String
                    sLTdt = _SpaceAttention
                    sLTdt = sLTdt & _tblSpaceAttention
                    sLTdt = sLTdt & _nOft_SpaceA
                    x = _Zero
                    ' The loop starts at _One so the header row is skipped. A paste with only a
                    ' header row runs no iterations, and the script then holds just its opening
                    ' and closing parts.
                    For iRow = _One To dt.Rows.Count - _One
                        ' Each row block begins with _nOft_Space0 followed by the full list of
                        ' sRet names, so the column list is repeated for every row.
                        sLTdt = sLTdt & _nOft_Space0
                        For o = _Zero To sRet.Length - _One
                            ' Names go in sRet order, and the value loop below walks the same
                            ' index range, so the Nth name and the Nth value always refer to the
                            ' same column.
                            sLTdt = sLTdt & sRet(o).ToString.Trim & _nOft_Comma
                        Next
                        ' Chr(_Thirteen) ends the column-name part of the row block before the
                        ' values start.
                        sLTdt = Mid(sLTdt, _Four, Len(sLTdt) - _Three) & Chr(_Thirteen)
                        For o = _Zero To sRet.Length - _One
                            ' The numeric test is its own If and not part of the date If/Else
                            ' below, so for numeric fields the Else branch also runs and replaces
                            ' sCellValue. The amount formatting that reaches the script is the
                            ' CO_PrepAmount call with _sAmountFormat, made when the value is
                            ' appended.
                            If sColumnTypes(o) = _sConstantNumeric Then
                                sCellValue = CStr(CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(dt.Rows(iRow).Item(sRet(o)).ToString.Trim, _sNullValue, _One))
                            End If
                            If sColumnTypes(o) = _sConstantDateTime Then
                                ' A cell whose trimmed text equals _zTextType becomes _sNullValue.
                                ' Any other cell goes through CO_PrepDate with _sDateFormat and is
                                ' wrapped in _sDateOpen and _sDateClose here, so the append step
                                ' later adds it unchanged.
                                sCellValue = If(dt.Rows(iRow).Item(sRet(o)).ToString.Trim = _zTextType, _sNullValue, _sDateOpen & CO_advTitaniumGP_tgpFunctions.CO_PrepDate(dt.Rows(iRow).Item(sRet(o)).ToString.Trim, _sDateFormat) & _sDateClose)
                            Else
                                ' Text and numeric cells alike are cut to their own iRet length by
                                ' CO_PrepSql at this point. Text cells pass through CO_PrepSql a
                                ' second time, with _SqlTextLength, when they are appended.
                                sCellValue = If(dt.Rows(iRow).Item(sRet(o)).ToString.Trim = _zTextType, _sNullValue, CO_advTitaniumGP_tgpFunctions.CO_PrepSql(dt.Rows(iRow).Item(sRet(o)).ToString.Trim, iRet(o), _zTextType))
                            End If
                            ' The code mappings run after preparation, so each one compares the
                            ' prepared text with _cdataFld removed, upper-cased and trimmed. The
                            ' first matching group replaces sCellValue with its code, and a value
                            ' that matches no group, a null included, passes through unchanged.
                            ' This column is numeric, so the code is then formatted by
                            ' CO_PrepAmount when it is appended.
                            If sRet(o) = _SVCContract1 Then
                                Dim field_value As String = sCellValue.Replace(_cdataFld, _zTextType).ToUpper.Trim
                                If field_value = _SVCValue1 OrElse field_value = _SVCValue2 Then
                                    sCellValue = CStr(_SVCCode1)
                                ElseIf field_value = _SVCValue3 OrElse field_value = _SVCValue4 OrElse field_value = _SVCValue5 OrElse field_value = _SVCValue6 Then
                                    sCellValue = CStr(_SVCCode2)
                                ElseIf field_value = _SVCValue7 OrElse field_value = _SVCValue8 OrElse field_value = _SVCValue9 Then
                                    sCellValue = CStr(_SVCCode3)
                                ElseIf field_value = _SVCValue10 OrElse field_value = _SVCValue11 OrElse field_value = _SVCValue12 OrElse field_value = _SVCValue13 Then
                                    sCellValue = CStr(_SVCCode4)
                                End If
                            End If
                            ' The groups are _SVCValue14 or _sConstantDateTime, then _SVCValue15
                            ' or _SVCValue16, then _SVCValue17 or _SVCValue18, each giving its own
                            ' code. _SVCContract19 and _SVCContract28 test the same value groups
                            ' but map them to different codes, so a change to one block does not
                            ' carry over to the others.
                            If sRet(o) = _SVCContract29 Then
                                Dim fParsed As String = sCellValue.Replace(_cdataFld, _zTextType).ToUpper.Trim
                                If fParsed = _SVCValue14 OrElse fParsed = _sConstantDateTime Then
                                    sCellValue = CStr(_SVCCode5)
                                ElseIf fParsed = _SVCValue15 OrElse fParsed = _SVCValue16 Then
                                    sCellValue = CStr(_SVCCode6)
                                ElseIf fParsed = _SVCValue17 OrElse fParsed = _SVCValue18 Then
                                    sCellValue = CStr(_SVCCode7)
                                End If
                            End If
                            ' Same value groups as the _SVCContract29 block, mapped to _SVCCode8
                            ' through _SVCCode10.
                            If sRet(o) = _SVCContract19 Then
                                Dim fParsed As String = sCellValue.Replace(_cdataFld, _zTextType).ToUpper.Trim
                                If fParsed = _SVCValue14 OrElse fParsed = _sConstantDateTime Then
                                    sCellValue = CStr(_SVCCode8)
                                ElseIf fParsed = _SVCValue15 OrElse fParsed = _SVCValue16 Then
                                    sCellValue = CStr(_SVCCode9)
                                ElseIf fParsed = _SVCValue17 OrElse fParsed = _SVCValue18 Then
                                    sCellValue = CStr(_SVCCode10)
                                End If
                            End If
                            ' Has only two groups. Any other value stays as prepared and is then
                            ' formatted as a number, since this column is numeric.
                            If sRet(o) = _SVCContract40 Then
                                Dim fParsed As String = sCellValue.Replace(_cdataFld, _zTextType).ToUpper.Trim
                                If fParsed = _SVCValue19 OrElse fParsed = _SVCValue20 Then
                                    sCellValue = CStr(_SVCCode11)
                                ElseIf fParsed = _SVCValue21 OrElse fParsed = _SVCValue22 Then
                                    sCellValue = CStr(_SVCCode12)
                                End If
                            End If
                            ' The _SVCValue23 and _SVCValue24 group is tested between the first
                            ' group and the two groups shared with the _SVCContract19 and
                            ' _SVCContract29 blocks. Order only matters if one value appears in
                            ' more than one group.
                            If sRet(o) = _SVCContract28 Then
                                Dim fParsed As String = sCellValue.Replace(_cdataFld, _zTextType).ToUpper.Trim
                                If fParsed = _SVCValue14 OrElse fParsed = _sConstantDateTime Then
                                    sCellValue = CStr(_SVCCode13)
                                ElseIf fParsed = _SVCValue23 OrElse fParsed = _SVCValue24 Then
                                    sCellValue = CStr(_SVCCode14)
                                ElseIf fParsed = _SVCValue15 OrElse fParsed = _SVCValue16 Then
                                    sCellValue = CStr(_SVCCode15)
                                ElseIf fParsed = _SVCValue17 OrElse fParsed = _SVCValue18 Then
                                    sCellValue = CStr(_SVCCode16)
                                End If
                            End If
                            If sRet(o) = _SVCContract34 Then
                                ' Unlike the other mappings, this one also strips
                                ' _doubleSinglequote before comparing. _SVCValue8 and _SVCValue16
                                ' are also matched by other columns, but here they give _SVCCode19
                                ' and _SVCCode20.
                                Dim fParsed As String = sCellValue.Replace(_cdataFld, _zTextType).Replace(_doubleSinglequote, _zTextType).ToUpper.Trim
                                If fParsed = _SVCValue25 OrElse fParsed = _sConstantString OrElse fParsed = _SVCValue26 Then
                                    sCellValue = CStr(_SVCCode17)
                                ElseIf fParsed = _SVCValue27 OrElse fParsed = _SVCValue28 OrElse fParsed = _SVCValue29 Then
                                    sCellValue = CStr(_SVCCode18)
                                ElseIf fParsed = _SVCValue30 OrElse fParsed = _SVCValue8 Then
                                    sCellValue = CStr(_SVCCode19)
                                ElseIf fParsed = _SVCValue31 OrElse fParsed = _SVCValue16 Then
                                    sCellValue = CStr(_SVCCode20)
                                End If
                            End If
                            ' The null test comes first, so a null cell of any type is appended
                            ' bare, without CO_PrepAmount or quotes. Moving the numeric branch
                            ' above it would send the null marker through amount formatting.
                            If sCellValue = _sNullValue Then
                                sLTdt = sLTdt & sCellValue & _nOft_Comma
                            ElseIf sColumnTypes(o) = _sConstantNumeric Then
                                ' Mapped codes for the numeric columns reach the script through
                                ' this call as well, formatted with _sAmountFormat and _TwentyTwo.
                                sLTdt = sLTdt + CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(sCellValue, _sAmountFormat, _TwentyTwo) + _nOft_Comma
                            ElseIf sColumnTypes(o) = _sConstantDateTime Then
                                ' Date cells were already wrapped when prepared, so they are
                                ' appended as they are.
                                sLTdt = sLTdt & sCellValue & _nOft_Comma
                            Else
                                ' Text cells are limited again to _SqlTextLength by CO_PrepSql and
                                ' enclosed between _nOft_Quote and _nOft_Quotes.
                                sLTdt = sLTdt & _nOft_Quote & CO_advTitaniumGP_tgpFunctions.CO_PrepSql(sCellValue, _SqlTextLength, _zTextType) & _nOft_Quotes
                            End If
                        Next
                        ' After its last value, each row block is trimmed with Mid and closed with
                        ' _sParseReplace5 before the next data row starts.
                        sLTdt = Mid(sLTdt, _Three, Len(sLTdt) - _Two) & _sParseReplace5
                    Next
                    ' The three closing parts are added once, after all rows, and end the script.
                    sLTdt &= _nOft_SpaceEnd
                    sLTdt &= _nOft_ParensRight
                    sLTdt &= _nOft_ClsQuote
                    ' Opens the shared connection again right before use, and the command then
                    ' takes CO_sConn as its connection.
                    CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(_True)
                    sCom.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                    sCom.CommandType = CommandType.Text
                    ' The order of commands is _sParseRtn1, then _sParseRtn95, then the built
                    ' script, then _sParseRtn1 again. An exception in any of them jumps to the
                    ' Catch and skips every later command, the second _sParseRtn1 included.
                    sCom.CommandText = _sParseRtn1
                    sCom.ExecuteNonQuery()

                    sCom.CommandText = _sParseRtn95
                    sCom.ExecuteNonQuery()

                    sCom.CommandText = sLTdt
                    ' The script must assign this output parameter. It is VarChar with size
                    ' _Eighty, so longer text comes back cut to that size.
                    Dim sParam As SqlClient.SqlParameter = sCom.Parameters.Add(_ariatabvbcrlf, SqlDbType.VarChar, _Eighty)
                    sCom.Parameters(_ariatabvbcrlf).Direction = ParameterDirection.Output
                    sCom.ExecuteNonQuery()

                    ' If the script leaves the parameter unset, its Value is DBNull, and ToString
                    ' then gives empty text, so the message shows only the _advTitaniumGP350 part.
                    sVal = sCom.Parameters(_ariatabvbcrlf).Value.ToString
                    sCom.CommandText = _sParseRtn1
                    sCom.ExecuteNonQuery()
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage(_advTitaniumGP350 & sVal.Trim, _SVCContractPasted, _MessageType3, _MessageType4, "", Color.LimeGreen, _MessageType10)
                    ' The clipboard is cleared only on this success path. A paste that fails or
                    ' stops early leaves the copied rows in place so the user can try again.
                    System.Windows.Forms.Clipboard.Clear()
                Catch ex As Exception
                    ' Any exception raised after the Try begins is reported here, including a
                    ' failed rename, a formatting call or a SQL error. ex.Message is passed on its
                    ' own and again after _advTitaniumGP360, and no rows are reported as pasted.
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message, _advTitaniumGP360 & ex.Message, _MessageType5, _MessageType4, "", Color.Red, _MessageType10)
                End Try
            End If
        End If
    End Sub
End Class
End Namespace
