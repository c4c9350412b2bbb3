' Sizes every grid column to its content and opens the column chooser dialog; the other grid
' handlers here do nothing.
Namespace App
Partial Friend Class FormEventHandlers

    Private Shared Sub AutoWidthColumns(igMaster As TenTec.Windows.iGridLib.iGrid)
        Try
            For Each oCol As TenTec.Windows.iGridLib.iGCol In igMaster.Cols
                oCol.AutoWidth()
            Next

            ' After auto-sizing, the third column (index 2) is widened by a further 65.
            igMaster.Cols(2).Width += 65
        Catch ex As Exception
            ' Any error raised while sizing, including from indexing the third column, is shown to
            ' the user as a message instead of propagating.
            Dim bResult As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(807129) & ex.Message, StringTable.ReadString(807170), 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try
    End Sub

#Region "Column Chooser"
    Private Shared Sub OnColumnChooserClick(sender As Object, e As EventArgs)
        Dim answer As DialogResult = fColumnChooser.ShowAllColumnsDialog()
    End Sub

    Private Shared Sub OnColumnChooserClosed(sender As Object, e As EventArgs)

    End Sub

    Private Shared Sub OnGridLoaded(sender As Object, e As EventArgs)

    End Sub

    Private Shared Sub OnGridSelectionChanged(sender As Object, e As EventArgs)

    End Sub
#End Region

End Class
End Namespace
