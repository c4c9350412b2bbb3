' Builds a validation report for the current Dexterity line. Each field of CO_currLine is
' inspected by reflection, and fields that yield a name, a type and a text value become rows of a
' four-column work table. The same data is appended as formatted text: a one-time header with
' user, date and line name, one padded entry per kept field, then a trailer. The text is shown in
' CO_rtfTGPValidateLine, and nothing runs when CO_currLine is Nothing.
Imports Microsoft.Dexterity.Applications

Namespace A
Partial Public Class CO_advTitaniumGP_frmProperties
    Inherits Microsoft.Dexterity.Shell.DexUIForm

#Region "TGP Validation Datagrid"
    Private Sub CO_CreateLineTGPValidate()
        Dim CO_worktable As New DataTable
        Dim CO_currentLine, CO_currentLine_FullName, CO_Expression_Line, CO_currentLine_ErrMessage As String
        Dim CO_Line_Found As Boolean
        Dim CO_Err_Color As Color
        CO_Expression_Line = ""
        CO_currentLine_FullName = ""
        CO_currentLine_ErrMessage = ""
        CO_Line_Found = False

        CO_currentLine = ""

        With CO_worktable
            ' All four columns hold strings, and the column-name constants double as the property
            ' names matched in the reflection loop below.
            .Columns.Add(CO_DBColLine, GetType(System.String))
            'ICAL_FN
            Dim ICAL_FN As DataColumn
            ICAL_FN = .Columns.Add(CO_DBColICAL_FN, GetType(System.String))

            Dim ICAL_Criteria1 As DataColumn
            ICAL_Criteria1 = .Columns.Add(CO_DBColICAL_Criteria1, GetType(System.String))

            'ICAL_Date_Form_Rtn
            Dim ICAL_Date_Form_Rtn As DataColumn
            ICAL_Date_Form_Rtn = .Columns.Add(CO_DBColICAL_Date_Form_Rtn, GetType(System.String))

        End With
        ' With no current line the method does nothing, so the rich text box keeps whatever text
        ' it had.
        If CO_currLine Is Nothing Then
        Else
            Dim CO_prop As Object
            For Each CO_Fld In CO_currLine.Fields

                Dim CO_worktabletml_FLD_VAL As String = ""
                Dim CO_worktabletml_FLD_VAL_Criteria1 As String = ""
                Dim CO_Con_FLD_VAL_LONG001 As String = ""

                Try
                    ' A property whose name equals a column constant decides that column's value,
                    ' so Criteria1 receives the field's runtime type name, not the property's
                    ' value.
                    For Each CO_prop In CO_Fld.GetType().GetProperties()
                        Select Case CO_prop.Name
                            Case "Name"
                                CO_worktabletml_FLD_VAL = CO_prop.GetValue(CO_Fld, Nothing).ToString

                            Case CO_DBColICAL_Criteria1
                                CO_worktabletml_FLD_VAL_Criteria1 = CO_Fld.GetType().ToString

                            Case CO_DBColICAL_Date_Form_Rtn
                                CO_Con_FLD_VAL_LONG001 = ""
                                Try
                                    ' Only fields whose type name is Dynamics.TextField yield a
                                    ' value here, so fields of any other type never produce a row.
                                    If CO_Fld.GetType().ToString = "Dynamics.TextField" And CO_Fld.GetType().ToString <> "Dynamics.RowPosition" Then
                                        CO_Con_FLD_VAL_LONG001 = CO_prop.GetValue(CO_Fld, Nothing).ToString & DBNewLineCaRiaGeReTuRn
                                    End If
                                Catch ex2 As Exception
                                    CO_advTitaniumGP_TitaniumGP.CO_advMessage(ErrMessageRegionSp & ex2.Message, CO_frmProperties_Title, KeyConstant.DexMB_ICON_ASTERISK, KeyConstant.DexMB_OK, "", CO_Err_Color, DBActionExit_Error)
                                End Try

                        End Select
                    Next

                Catch ex As Exception
                    ' A failure ends the scan of this field's remaining properties after the
                    ' message is shown; values already found are kept and checked below.
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage(ErrMessageRegionSp & ex.Message, CO_frmProperties_Title, KeyConstant.DexMB_ICON_ASTERISK, KeyConstant.DexMB_OK, "", CO_Err_Color, DBActionExit_Error)
                End Try

                ' All three values are required; if any is empty, the field is left out of both
                ' the table and the text.
                If CO_worktabletml_FLD_VAL = "" OrElse CO_worktabletml_FLD_VAL_Criteria1 = "" OrElse CO_Con_FLD_VAL_LONG001 = "" Then
                    'do nothing 
                Else

                    Dim row As DataRow

                    row = CO_worktable.NewRow()

                    ' FullName is recomputed for every kept field even though it comes from the
                    ' same line each time.
                    CO_currentLine = CO_currLine.FullName

                    ' The name is taken after the first '<', then cut to the text before the next
                    ' '<' minus three leading characters; 'w<abcNAME<x' gives 'NAME'. Without a
                    ' second '<', or with fewer than three characters before it, Substring throws
                    ' outside any Try.
                    CO_currentLine = CO_currentLine.Substring(InStr(CO_currentLine, "<"))
                    CO_currentLine = CO_currentLine.Substring(3, InStr(CO_currentLine, "<") - 4)

                    row(CO_DBColLine) = CO_currentLine
                    row(CO_DBColICAL_FN) = CO_worktabletml_FLD_VAL

                    ' Keeps the text just after the first dot. With no dot,
                    ' InStr returns 0 and the whole name is kept.
                    row(CO_DBColICAL_Criteria1) = CO_worktabletml_FLD_VAL_Criteria1.Substring(InStr(CO_worktabletml_FLD_VAL_Criteria1, ".")).Replace(DBCharE7, "")


                    row(CO_DBColICAL_Date_Form_Rtn) = CO_Con_FLD_VAL_LONG001

                    ' The header is written once per call, using the line name of the first kept
                    ' field.
                    If CO_Line_Found = False Then
                        CO_Expression_Line = CO_VTGPMessagePart & Microsoft.Dexterity.Applications.Dynamics.Globals.UserName.Value.ToString & ErrMessageDateSp & Today.ToShortDateString & ErrMessageFormRtnSp & CO_currentLine & ErrMessageLineSp & CO_currentLine.Replace(DBNewLineCaRiaGeReTuRn, "") & ErrMessageFormRtnSpFn
                        CO_Line_Found = True
                    End If
                    ' When the checkbox is ticked, each entry is prefixed with the line name, with
                    ' separator text removed from the name first.
                    If CO_chkIncludeAllWindows.Checked = True Then
                        CO_currentLine_FullName = CO_currentLine.Replace(CO_ErrMessageReplaceSp, "") & CO_ErrMessageReplaceSp & CO_worktabletml_FLD_VAL
                    Else
                        CO_currentLine_FullName = CO_worktabletml_FLD_VAL
                    End If

                    ' This is the same text as the Criteria1 column; the Select maps some type
                    ' names to message text, while the first case and unmatched names keep it
                    ' unchanged.
                    CO_currentLine_ErrMessage = CO_worktabletml_FLD_VAL_Criteria1.Substring(InStr(CO_worktabletml_FLD_VAL_Criteria1, ".")).Replace(DBCharE7, "")

                    Select Case CO_currentLine_ErrMessage
                        Case CO_ErrMessageDoesNotSp, ErrMessageDISCONTINUEDSp
                        Case CO_ErrMessageRemovedNotSp
                            CO_currentLine_ErrMessage = CO_ErrMessageRemovedSp
                        Case CO_ErrMessage11SuppSp
                            CO_currentLine_ErrMessage = CO_ErrMMessage11SuppSp
                        Case CO_ErrMessage7198FormSp
                            CO_currentLine_ErrMessage = ErrMessage7198FormoSp
                    End Select

                    CO_currentLine_FullName = CO_currentLine_FullName.Replace(DBNewLine, "").Replace(DBCharE7, "").Replace(DBCharE8, "").Replace(DBCharE9, "").Replace(DBCharE10, "").Replace(DBNewLineCaRiaGeReTuRn, "")

                    ' Entries are padded to a fixed width: with CO_MaxCharsValid 10, 'Amount'
                    ' becomes 'Amount' plus four spaces. A longer name keeps its full length and
                    ' gets CO_NumSpacesValid extra spaces.
                    If CO_currentLine_FullName.Trim.Length > CO_MaxCharsValid Then
                        CO_currentLine_FullName = CO_currentLine_FullName & Space(CO_NumSpacesValid)
                    Else
                        CO_currentLine_FullName = Microsoft.VisualBasic.Left(CO_currentLine_FullName & Space(CO_NumSpacesValid), CO_MaxCharsValid)
                    End If

                    CO_Expression_Line = CO_Expression_Line & CO_ErrMessageForm1040 & CO_currentLine_FullName & DBNewLineCaRiaGeReTuRn & CO_currentLine_ErrMessage.Trim() & ErrMessageEndSp

                    ' The row is added only after its text entry has been appended.
                    CO_worktable.Rows.Add(row)

                End If
            Next

            ' The trailer uses the line name of the last kept field; if no field was kept, there
            ' is no header and the name is empty.
            CO_Expression_Line = String.Concat(CO_Expression_Line, CO_ErrMessageEndNewLineSp, CO_currentLine.Replace(DBNewLineCaRiaGeReTuRn, ""), CO_ForSecondPage1Sp)

            CO_rtfTGPValidateLine.Text = CO_Expression_Line


        End If

    End Sub
#End Region
End Class
End Namespace
