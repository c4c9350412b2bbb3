Imports System.Data.SqlClient
Imports System.IO

Namespace App
Partial Friend Class FormEventHandlers
    Private Shared Sub DeleteSelectedItems(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cmd As New SqlCommand
        Dim _tempfolder As String = System.IO.Path.GetTempPath()
        Dim _tempFile As String = System.IO.Path.Combine(_tempfolder, System.IO.Path.GetRandomFileName())
        Dim _querystring As String
        Dim _selectedItems As ListView.SelectedListViewItemCollection
        Dim _selectedItem As ListViewItem
        Dim _strdoctype As String = ""
        Try
            _selectedItems = DirectCast(sender, System.Windows.Forms.ListView.SelectedListViewItemCollection)
            For Each _selectedItem In _selectedItems
                _strdoctype = _selectedItem.Tag

                If DictionaryAddIn.PromptLogin(StringTable.ReadString(795327) & _strdoctype, StringTable.ReadString(795465), "", 4, 0, "", Nothing, StringTable.ReadString(12546), "", "", "") = 6 Then
                    Dim fileCommand As New SqlCommand With {.Connection = DictionaryAddIn.ReportConnection, .CommandType = CommandType.Text}
                    _querystring = StringTable.ReadString(795506) & CInt(_selectedItem.SubItems(StringTable.ReadString(11207)).Text)

                    fileCommand.CommandText = _querystring

                    Dim rowsDeleted As Integer = fileCommand.ExecuteNonQuery
                    _selectedItem.Remove()
                End If

            Next
        Catch ex As Exception
            Dim shown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(795619) & ex.Message, StringTable.ReadString(795672), 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try
    End Sub

    Private Shared Sub RenameSelectedItems(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cmd As New SqlCommand
        Dim _tempfolder As String = System.IO.Path.GetTempPath()
        Dim _tempFile As String = System.IO.Path.Combine(_tempfolder, System.IO.Path.GetRandomFileName())
        Dim _querystring As String
        Dim _selectedItems As ListView.SelectedListViewItemCollection
        Dim _selectedItem As ListViewItem
        Dim _currentlink As String = ""
        Dim _newlink As String = ""
        Try
            _selectedItems = DirectCast(sender, System.Windows.Forms.ListView.SelectedListViewItemCollection)
            For Each _selectedItem In _selectedItems
                _currentlink = _selectedItem.Tag.ToString().Replace(StringTable.ReadString(795731), StringTable.ReadString(108849)).Replace(StringTable.ReadString(18808), StringTable.ReadString(108849)).Replace(StringTable.ReadString(795734), StringTable.ReadString(108849)).Replace(StringTable.ReadString(13808), StringTable.ReadString(108849)).Replace(StringTable.ReadString(795737), StringTable.ReadString(795742)).Replace(StringTable.ReadString(107990), StringTable.ReadString(108849)).Replace(StringTable.ReadString(795749), StringTable.ReadString(108849)).Replace(StringTable.ReadString(795752), StringTable.ReadString(108849)).Replace(StringTable.ReadString(795755), StringTable.ReadString(108849)).Replace(StringTable.ReadString(114459), StringTable.ReadString(108849)).Replace(StringTable.ReadString(12026), StringTable.ReadString(108849)).Replace(StringTable.ReadString(18986), StringTable.ReadString(108849)).Trim()
                _newlink = InputBox(StringTable.ReadString(795758), StringTable.ReadString(11901), _currentlink)
                Dim _newlink_notstring As String = _newlink.Replace(StringTable.ReadString(795731), StringTable.ReadString(108849)).Replace(StringTable.ReadString(18808), StringTable.ReadString(108849)).Replace(StringTable.ReadString(795734), StringTable.ReadString(108849)).Replace(StringTable.ReadString(13808), StringTable.ReadString(108849)).Replace(StringTable.ReadString(795737), StringTable.ReadString(795742)).Replace(StringTable.ReadString(107990), StringTable.ReadString(108849)).Replace(StringTable.ReadString(795749), StringTable.ReadString(108849)).Replace(StringTable.ReadString(795752), StringTable.ReadString(108849)).Replace(StringTable.ReadString(795755), StringTable.ReadString(108849)).Replace(StringTable.ReadString(114459), StringTable.ReadString(108849)).Replace(StringTable.ReadString(12026), StringTable.ReadString(108849)).Replace(StringTable.ReadString(18986), StringTable.ReadString(108849)).Trim()
                If _currentlink <> _newlink AndAlso _newlink <> "" Then
                    Dim fileCommand As New SqlCommand With {.Connection = DictionaryAddIn.ReportConnection, .CommandType = CommandType.Text}
                    _querystring = StringTable.ReadString(795813) & CInt(_selectedItem.SubItems(StringTable.ReadString(11207)).Text)
                    fileCommand.CommandText = _querystring
                    Dim _newLinkParameter As SqlParameter = fileCommand.Parameters.AddWithValue(StringTable.ReadString(795947), _newlink)
                    Dim rowsUpdated As Integer = fileCommand.ExecuteNonQuery
                    _selectedItem.Text = _newlink
                    _selectedItem.Tag = _newlink
                End If
            Next
        Catch ex As Exception
            Dim shown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(795968) & ex.Message, StringTable.ReadString(796021), 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try

    End Sub

    Private Shared Sub OpenAttachment(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cmd As New SqlCommand
        Dim _querystring As String
        Dim _dtr As SqlDataReader = Nothing
        Dim _listItem As ListViewItem
        Dim _tempfolder As String = System.IO.Path.GetTempPath()
        Dim _tempFile As String = System.IO.Path.Combine(_tempfolder, System.IO.Path.GetRandomFileName())
        Dim _strFilename As String = ""
        Try
            _listItem = CType(sender, System.Windows.Forms.ListViewItem)
            _strFilename = _listItem.Tag
            Dim fileCommand As New SqlCommand With {.Connection = DictionaryAddIn.ReportConnection, .CommandType = CommandType.Text}
            If LookupHandlers.VerifyActivationOnce() Then
                _querystring = StringTable.ReadString(796080)
            Else
                _querystring = StringTable.ReadString(796534)
            End If
            _querystring = _querystring & StringTable.ReadString(796966) & CInt(_listItem.SubItems(StringTable.ReadString(11207)).Text)
            fileCommand.CommandText = _querystring
            _dtr = fileCommand.ExecuteReader()
            If _dtr.Read Then
                Dim _strtype As String = _dtr(StringTable.ReadString(11086)).ToString()
                _strFilename = _dtr(StringTable.ReadString(11043)).ToString()
                If LookupHandlers.VerifyActivationOnce() And _dtr(StringTable.ReadString(11086)).ToString().Trim() <> "" And Convert.IsDBNull(_dtr(StringTable.ReadString(797043))) Then
                    System.Diagnostics.Process.Start(_dtr(StringTable.ReadString(797064)).ToString())
                Else
                    Dim rawBytes As Byte() = CType(_dtr(StringTable.ReadString(797043)), Byte())
                    Dim _tempfilepath As String = Path.GetFullPath(Path.Combine(_tempfolder, Path.GetFileName(_strFilename)))
                    If Not String.Equals(Path.GetDirectoryName(_tempfilepath), Path.GetFullPath(_tempfolder).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar), StringComparison.OrdinalIgnoreCase) Then
                        Throw New IOException("Invalid file name: " & _strFilename)
                    End If
                    Using str As New FileStream(_tempfilepath, FileMode.Create, FileAccess.Write)
                        str.Write(rawBytes, 0, rawBytes.Length)
                    End Using
                    System.Diagnostics.Process.Start(_tempfilepath)
                End If
            End If

        Catch ex As Exception
            Dim shown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(797081) & ex.Message, StringTable.ReadString(797136), 0, 0, "", Nothing, StringTable.ReadString(12546))
        Finally
            If _dtr IsNot Nothing Then _dtr.Close()
        End Try
    End Sub

    Private Shared Sub SaveAttachment(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cmd As New SqlCommand
        Dim _querystring As String
        Dim _dtr As SqlDataReader = Nothing
        Dim _listItem As ListViewItem
        Dim _strFilename As String = ""
        Dim _strtype As String = ""
        Try
            If sender(0) Is Nothing Then Exit Sub
            _listItem = CType(sender(0), System.Windows.Forms.ListViewItem)
            _strFilename = _listItem.Tag
            Dim fileCommand As New SqlCommand With {.Connection = DictionaryAddIn.ReportConnection, .CommandType = CommandType.Text}
            _querystring = StringTable.ReadString(796534)
            _querystring = _querystring & StringTable.ReadString(796966) & CInt(_listItem.SubItems(StringTable.ReadString(11207)).Text)
            fileCommand.CommandText = _querystring
            _dtr = fileCommand.ExecuteReader()
            If _dtr.Read Then
                Dim rawBytes As Byte() = CType(_dtr(StringTable.ReadString(797043)), Byte())
                _strtype = _dtr(StringTable.ReadString(11086)).ToString()
                _strFilename = _dtr(StringTable.ReadString(11043)).ToString()
                Dim _saveDialog As New SaveFileDialog
                _saveDialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
                _saveDialog.FileName = _strFilename
                _saveDialog.Filter = StringTable.ReadString(797193) & _strtype.ToLower().Replace(StringTable.ReadString(96365), "") & StringTable.ReadString(797240) & _strtype.Replace(StringTable.ReadString(96365), "")
                _saveDialog.FilterIndex = 2
                _saveDialog.RestoreDirectory = True
                If _saveDialog.ShowDialog() = DialogResult.Cancel Then
                    Exit Sub
                End If
                If _saveDialog.FileName.ToString().Trim() = "" Then
                    Dim shown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(797249), StringTable.ReadString(797326), 0, 0, "", Nothing, StringTable.ReadString(12546))
                    Exit Sub
                End If
                Using str As New System.IO.FileStream(_saveDialog.FileName, FileMode.Create, FileAccess.Write)
                    str.Write(rawBytes, 0, rawBytes.Length)
                End Using
            End If
        Catch ex As Exception
            Dim errorShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(797367) & ex.Message, StringTable.ReadString(797136), 0, 0, "", Nothing, StringTable.ReadString(12546))
        Finally
            If _dtr IsNot Nothing Then _dtr.Close()
        End Try
    End Sub

    Private Shared Sub EditSelectedItems(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim _strdecription As String = ""
        Dim cmd As New SqlCommand
        Dim _selectedItems As ListView.SelectedListViewItemCollection
        Dim _selectedItem As ListViewItem
        Dim _categoryForm As New CategorySelectForm
        Try
            _selectedItems = DirectCast(sender, System.Windows.Forms.ListView.SelectedListViewItemCollection)
            _categoryForm.SelectedCategories = ""
            For Each _selectedItem In _selectedItems
                _strdecription = _selectedItem.SubItems(StringTable.ReadString(11060)).Text
                _categoryForm.SelectedCategories &= _strdecription & StringTable.ReadString(18986)
                If _categoryForm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If _categoryForm.SelectedCategories.Trim() <> "" Then
                        _strdecription = _categoryForm.SelectedCategories.Trim()
                        _selectedItem.SubItems(StringTable.ReadString(11060)).Text = _strdecription
                        If _strdecription.Trim <> "" Then
                            cmd.Connection = DictionaryAddIn.Connection
                            cmd.CommandType = CommandType.Text
                            cmd.CommandText = StringTable.ReadString(797404) & _strdecription.Replace("'", "''") & StringTable.ReadString(797489) & CInt(_selectedItem.SubItems(StringTable.ReadString(11207)).Text)
                            Dim rowsUpdated As Integer = cmd.ExecuteNonQuery
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            DictionaryAddIn.ShowMessage(StringTable.ReadString(797522) & ex.Message, StringTable.ReadString(797571), 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try
    End Sub

    Private Shared Sub ShowFirstItemDetails(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim _listItem As ListViewItem
        Dim _infoform As New FileInfoForm
        Try
            _listItem = CType(sender, System.Windows.Forms.ListView.SelectedListViewItemCollection)(0)
            _infoform.RecordId = CInt(_listItem.SubItems(StringTable.ReadString(11207)).Text)
            _infoform.Show()
        Catch ex As Exception
            Dim shown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(797618) & ex.Message, StringTable.ReadString(797665), 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try
    End Sub

    Private Shared Sub DoNothing(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Shared Function CountOccurrences(ByVal text As String, ByVal character As Char) As Integer
        Dim count As Integer = 0
        Try
            For Each c As Char In text
                If c = character Then
                    count += 1
                End If
            Next
            CountOccurrences = count
        Catch ex As Exception
            DictionaryAddIn.WriteSessionLog(StringTable.ReadString(797718), StringTable.ReadString(797779), "", ex.Message)
        End Try
    End Function
End Class
End Namespace
