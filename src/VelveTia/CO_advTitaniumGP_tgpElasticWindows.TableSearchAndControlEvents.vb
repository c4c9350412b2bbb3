' Shared helpers and event handlers for tables, grids, link labels and text boxes: a row lookup in
' a DataTable plus handlers meant to be attached to control events. Most handlers treat the sender
' as a late-bound Object, so they run against any control that exposes the members they touch.
' Failures are either logged through CO_advLogging or swallowed, and never reach the caller.
Namespace VelveTia
Partial Public Class CO_advTitaniumGP_tgpElasticWindows

    Public Shared Function CO_FindInTable(ByVal p_oTable As DataTable, ByVal p_iColumn As Integer, ByVal p_sValue As String, Optional ByVal p_sReturnWhenError As String = "") As String
        Try
            ' Builds a filter such as [Name]='O''Brien', doubling single quotes so the value stays
            ' one literal.
            Dim lrows() As DataRow = p_oTable.Select("[" & p_oTable.Columns(p_iColumn).ColumnName & "]" & "='" & p_sValue.Trim.Replace("'", "''") & "'")
            Dim lint As Integer

            If p_iColumn = lDS_CompaniesAcl.strBNLCLNTD_COLUMN__NAME And p_sValue.Trim = cstrSPACE Then lint = BOJ_LoadloadTenantID

            CO_FindInTable = ""
            If lrows IsNot Nothing Then
                If lrows.Length > cintZERO Then
                    ' The result is column zero of the first match, not the searched column. No
                    ' match gives p_sReturnWhenError, and an exception gives an empty string.
                    CO_FindInTable = lrows(cintZERO)(cintZERO).ToString.Trim
                Else
                    CO_FindInTable = p_sReturnWhenError
                End If
            End If
        Catch ex As Exception
            CO_advTitaniumGP_TitaniumGP.CO_advLogging(cstrACTION, cstrEource, cstrEvent, ex.Message)
            CO_FindInTable = ""
        End Try
    End Function
    ''' <summary> Paint the number of the row right before it is displayed. </summary>
    Public Shared Sub CO_nDataGridView_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs)
        Try
            ' The brush takes its colour from the grid's row-header style, and Using disposes it
            ' after each row.
            Using b As SolidBrush = New SolidBrush(sender.RowHeadersDefaultCellStyle.ForeColor)
                ' Draws the 1-based index (row 0 shows "1") 50 pixels right of and 4 pixels below
                ' the row's top-left corner.
                e.Graphics.DrawString((e.RowIndex + 1).ToString, e.InheritedRowStyle.Font, b, e.RowBounds.Location.X + 50, e.RowBounds.Location.Y + 4)
            End Using
        Catch ex As Exception
        End Try
    End Sub
    Public Shared Sub CO_nDataGridView_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs)
        Dim lint As Integer = cintZERO
        Try
            ' A DBNull cell value cancels the error quietly. Any other value shows the error
            ' message first and then cancels.
            If IsDBNull(sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                ' CInt(True) is -1, which converts back to True, so this cancels just as the other
                ' branch does.
                e.Cancel = CInt(True)
            Else
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(e.Exception.Message, cstrERROR)
                e.Cancel = True
            End If
        Catch ex As Exception
            CO_advTitaniumGP_TitaniumGP.CO_advLogging(cstrACTION, cstrEource, cstrEvent, ex.Message)
        End Try
    End Sub
    Public Shared Sub CO_nDataGridView_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.F5
                ' F5 detaches the grid from docking so it can be positioned freely.
                sender.Dock = System.Windows.Forms.DockStyle.None
        End Select
    End Sub

    Public Shared Sub CO_nControl_DockNone(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lctr As Control
        Try
            ' A sender that is not a Control makes the assignment throw, and the empty Catch
            ' ignores it.
            lctr = sender
            lctr.Dock = DockStyle.None
            lctr.Anchor = AnchorStyles.None
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Open the web link.
    ''' </summary>
    Public Shared Sub CO_nLinkLabel_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Dim llblVelveTiaLink As daltaDex.advLinkLabel
        Try
            llblVelveTiaLink = sender
            llblVelveTiaLink.LinkVisited = True
            If e.Link.LinkData.ToString.Length > cintZERO Then
                ' Compares cintFOUR characters of the upper-cased link text, starting at index
                ' cintONE, with cstrHttp. Only a match is opened by the shell, and text that is
                ' too short throws and is ignored.
                Select Case e.Link.LinkData.ToString.Trim.ToUpper.Substring(cintONE, cintFOUR)
                    Case cstrHttp : System.Diagnostics.Process.Start(e.Link.LinkData.ToString)
                End Select
            End If
        Catch ex As Exception

        End Try

    End Sub

    Public Shared Sub CO_nAdvTextbox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim lstrCheckText As String
        Dim lblnSquareBrackets As Boolean
        lstrCheckText = cstrEmpty
        lblnSquareBrackets = False

        Try
            If sender.Tag IsNot Nothing Then
                ' The tag selects which characters the field permits. Tags matching no case leave
                ' the set empty, so no key is blocked.
                Select Case LCase(sender.Tag)
                    Case bytTTPVLD_DATETIME
                        lstrCheckText = cstrDateTimeDigits
                    Case bytTTPVLD_FLOAT, _
                        bytTTPVLD_DBL, _
                        bytTTPVLD_CURR, _
                        bytTTPVLD_PERCNT
                        lstrCheckText = strDot
                    Case bytTTPVLD_DATE, _
                        bytTTPVLD_DATEISO, _
                        bytTTPVLD_DATEUS, _
                        bytTTPVLD_DATEEUR
                        lstrCheckText = cstrDateDigits
                End Select
                ' And binds tighter than Or. IndexOf returning -1 (CInt(True)) means the key is
                ' outside the permitted set. The key is blocked only when it is outside that
                ' non-empty set and is one of the listed punctuation characters, so a float field
                ' still accepts strDot but rejects strDash.
                If lblnSquareBrackets Or _
                    lstrCheckText.IndexOf(e.KeyChar) = CInt(True) And _
                    lstrCheckText.Trim <> cstrEmpty = True And _
                     (e.KeyChar = strDash Or _
                        e.KeyChar = strOpenBracket Or _
                        e.KeyChar = strCloseBracket Or _
                        e.KeyChar = strFForwardSlash Or _
                        e.KeyChar = strBackSlash Or _
                        e.KeyChar = strAPostrophe Or _
                        e.KeyChar = strInvertedComma Or _
                        e.KeyChar = strPeriod Or _
                        e.KeyChar = strColumnChar) Then
                    e.Handled = True
                End If
            End If
        Catch ex As Exception
            ' Logged rather than rethrown, so a bad tag does not break typing.
            CO_advTitaniumGP_TitaniumGP.CO_advLogging(cstrACTION, cstrEource, cstrEvent, ex.Message)
        End Try
    End Sub

End Class
End Namespace
