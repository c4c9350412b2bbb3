' Stores, removes and opens file attachments for ListView items in the advFile table through the
' shared connection CO_sCon1. Adding reads a file from disk, builds an icon for it and inserts the
' bytes and metadata, then writes the new row's identity back into the item's noteIndx subitem.
' Deleting and opening find their row by that same subitem. Opening writes the stored bytes to the
' temp folder and launches them. Every handler catches its own exceptions and reports them through
' CO_advMessage instead of rethrowing.
Imports System.Data.SqlClient
Imports System.IO
Imports A.CO_advTitaniumGP_TitaniumGP

Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows

#Region "Files"


#Region "Delegates Files"


    ''' <summary>
    ''' The sender is the ListViewItem being added, and its Tag holds the full path. If that file no
    ''' longer exists, Exit Try jumps straight to Finally, so nothing is inserted and no message is
    ''' shown.
    ''' </summary>
    Private Shared Sub CO_nFiles_AddFile(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim fileBytes As Byte()
        Dim iconBytes As Byte()
        Dim selectedFile As FileInfo
        Dim fileIcon As Icon = Nothing
        Dim sourceImage As Image = Nothing
        Dim fileItem As ListViewItem
        Dim thumbnail As Image = Nothing
        Dim iconHandle As IntPtr = IntPtr.Zero
        Dim command As New SqlCommand
        Dim filePath As String = ""
        Dim reader As SqlDataReader = Nothing
        Try
            fileItem = sender
            filePath = fileItem.Tag
            If Not System.IO.File.Exists(filePath) Then Exit Try
            ' The shell's associated icon is the default, and image files replace it below.
            fileIcon = System.Drawing.Icon.ExtractAssociatedIcon(filePath)
            selectedFile = New System.IO.FileInfo(filePath)
            ' Extensions are compared upper-cased and with their leading dot, e.g. ".PNG"; a file
            ' with no extension is never taken for an image.
            If selectedFile.Extension <> "" AndAlso CO_sFileImagePermittedExtensions.Contains(selectedFile.Extension.ToUpper.Trim) Then
                sourceImage = Image.FromFile(filePath)
                ' A 32x32 thumbnail is turned into an icon through GetHicon. That unmanaged handle
                ' is kept in iconHandle because Icon.FromHandle does not take ownership, so
                ' Finally must release it with CO_DestroyIcon.
                thumbnail = sourceImage.GetThumbnailImage(32, 32, Nothing, Nothing)
                Dim thumbnailBitmap As New Bitmap(thumbnail)
                iconHandle = thumbnailBitmap.GetHicon
                Dim thumbnailIcon As Icon = System.Drawing.Icon.FromHandle(iconHandle)
                ' The associated icon is disposed before the variable is reassigned, because
                ' Finally only disposes whatever fileIcon holds at the end.
                fileIcon.Dispose()
                fileIcon = thumbnailIcon
                thumbnail.Dispose()
                thumbnailBitmap.Dispose()
                thumbnail = sourceImage.GetThumbnailImage(16, 16, Nothing, Nothing)
            End If
            Using iconStream As New System.IO.MemoryStream
                ' Icon.Save writes the icon in .ico format, and these bytes become the
                ' advFileImage column.
                fileIcon.Save(iconStream)
                iconBytes = iconStream.ToArray()
            End Using
            Using sourceStream = New FileStream(filePath, FileMode.Open, FileAccess.Read)
                Using byteReader = New BinaryReader(sourceStream)
                    ' ReadBytes takes an Integer, so the Long length is narrowed. A file larger
                    ' than Integer.MaxValue bytes throws here and is reported by the Catch.
                    fileBytes = byteReader.ReadBytes(sourceStream.Length)
                End Using
            End Using
            command.Connection = CO_sCon1
            Dim sqlText As String

            ' One batch inserts the row and returns SCOPE_IDENTITY() as a one-column result named
            ' noteIndx. This lets the new key come back through the same ExecuteReader call.
            sqlText = "DECLARE @advNoteIndx int"
            sqlText = sqlText & vbCrLf & "INSERT [advFile]"
            sqlText = sqlText & " ([CREATEDBY],[ModifiedBy]"
            sqlText = sqlText & ",[CREATIONDATE],[ModifyDate],[advFileSize]"
            sqlText = sqlText & ",[advFileName],[advFileExt],[Description]"
            sqlText = sqlText & ",[Company],[ComputerName],[advFileTable]"
            sqlText = sqlText & ",[advFileFullName],[advFileExtension]"
            sqlText = sqlText & ",[advFileImage],[advFile],[currentStatus])"
            sqlText = sqlText & vbCrLf & "VALUES ("

            sqlText = sqlText & "@advCreatedBy,@advModifiedBy,"
            command.Parameters.Add("@advCreatedBy", SqlDbType.NVarChar, 200).Value = Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.ToString.Trim
            command.Parameters.Add("@advModifiedBy", SqlDbType.NVarChar, 200).Value = Environment.UserDomainName & "\" & Environment.UserName
            sqlText = sqlText & "@advCreationDate,"
            ' Both dates are stored as culture-formatted text in NVarChar parameters, not as date
            ' types. CreationTime keeps only the short date, while Now keeps the time too.
            command.Parameters.Add("@advCreationDate", SqlDbType.NVarChar, 50).Value = selectedFile.CreationTime.ToShortDateString
            sqlText = sqlText & "@advModifyDate,"
            command.Parameters.Add("@advModifyDate", SqlDbType.NVarChar, 50).Value = Now.ToString
            ' The size is concatenated directly rather than passed as a parameter. Because it
            ' comes from a Long, it contributes only digits, for example 20480.
            sqlText = sqlText & selectedFile.Length.ToString & ","
            sqlText = sqlText & "@advFileName,@advFileExt,@advFileDescription,"
            sqlText = sqlText & "@advCompanyNote,@advFileDcIndx,@advFileTable,"
            sqlText = sqlText & "@advFileExtNotUsed,@advFileExtension,"
            sqlText = sqlText & "@advFileImage,"
            sqlText = sqlText & "@advFile"
            sqlText = sqlText & ",1)"
            sqlText = sqlText & vbCrLf & "SET @advNoteIndx = SCOPE_IDENTITY()"
            sqlText = sqlText & vbCrLf & "SELECT @advNoteIndx"
            sqlText = sqlText & " AS [noteIndx]"

            command.Parameters.Add("@advFileName", SqlDbType.NVarChar, 200).Value = fileItem.SubItems(CO_sListCabName).Text
            command.Parameters.Add("@advFileExt", SqlDbType.NVarChar, 20).Value = fileItem.SubItems(CO_sListCabExt).Text
            command.Parameters.Add("@advFileDescription", SqlDbType.NVarChar, 200).Value = filePath

            ' The VALUES list is positional, so parameter names do not decide the column. The
            ' DcIndx subitem goes into Company, and the machine name given as @advFileDcIndx goes
            ' into ComputerName.
            command.Parameters.Add("@advCompanyNote", SqlDbType.NVarChar, 200).Value = fileItem.SubItems(CO_sListCabDcIndx).Text
            command.Parameters.Add("@advFileDcIndx", SqlDbType.NVarChar, 20).Value = My.Computer.Name


            command.Parameters.Add("@advFileTable", SqlDbType.NVarChar, 20).Value = fileItem.SubItems(CO_sListCabTable).Text
            ' By position, this parameter fills advFileFullName with the file's name and
            ' extension, for example "report.pdf". Its size is set to exactly that name's length.
            command.Parameters.Add("@advFileExtNotUsed", SqlDbType.NVarChar, selectedFile.Name.Length).Value = selectedFile.Name
            command.Parameters.Add("@advFileExtension", SqlDbType.NVarChar, 20).Value = selectedFile.Extension


            ' Image-typed parameters carry the raw icon and file bytes, with their sizes set to
            ' the exact array lengths.
            command.Parameters.Add("@advFileImage", SqlDbType.Image, iconBytes.Length).Value = iconBytes
            command.Parameters.Add("@advFile", SqlDbType.Image, fileBytes.Length).Value = fileBytes
            command.CommandText = sqlText
            command.Connection = CO_sCon1
            reader = command.ExecuteReader
            ' The same CO_sListCabNoteIndx key names both the subitem and the result column, so it
            ' must match the noteIndx alias. If no row comes back, the subitem is left unchanged.
            If reader.Read Then fileItem.SubItems(CO_sListCabNoteIndx).Text = reader.Item(CO_sListCabNoteIndx).ToString
            reader.Close()
        Catch ex As Exception
            CO_advMessage("Can't open File " & filePath & " ,Error:" & ex.Message, "Add File", , , , Color.Red)
        Finally
            ' Cleanup runs on success, failure and early exit alike. The icon handle is destroyed
            ' only after the Icon wrapping it has been disposed.
            If reader IsNot Nothing Then reader.Close()
            If thumbnail IsNot Nothing Then thumbnail.Dispose()
            If sourceImage IsNot Nothing Then sourceImage.Dispose()
            If fileIcon IsNot Nothing Then fileIcon.Dispose()
            If iconHandle <> IntPtr.Zero Then CO_DestroyIcon(iconHandle)
        End Try
    End Sub

    ''' <summary>
    ''' The sender is the ListView's selected-items collection, and each item's noteIndx subitem
    ''' identifies its advFile row.
    ''' </summary>
    Private Shared Sub CO_nFiles_DeleteFile(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim selectedItems As System.Windows.Forms.ListView.SelectedListViewItemCollection
        Dim item As ListViewItem
        Dim command As SqlCommand = New SqlCommand
        Dim tempPath As String = System.IO.Path.GetTempPath()
        Dim tempFileName As String = System.IO.Path.GetTempFileName()
        System.IO.File.Delete(tempFileName)
        Dim filePath As String = ""
        Dim fileName As String = ""
        Dim deleteSql As String
        Try
            selectedItems = sender
            For Each item In selectedItems
                filePath = item.Tag

                ' Confirmation is asked separately for each item, and a declined item is left in
                ' both the list and the table.
                If CO_advInput("File : " & filePath, "Do you want to delete this File ?") Then
                    command = New SqlCommand
                    command.Connection = CO_sCon1
                    command.CommandType = CommandType.Text
                    deleteSql = CO_sDelFrom & " [advFile] WHERE [noteIndx] = @noteIndx"
                    command.Parameters.AddWithValue("@noteIndx", item.SubItems(CO_sListCabNoteIndx).Text)

                    command.CommandText = deleteSql

                    ' Each item runs its own command, with no transaction across the loop. If one
                    ' delete fails, the loop stops, but earlier deletions are kept.
                    command.ExecuteNonQuery()
                    item.Remove()
                End If
            Next
        Catch ex As Exception
            CO_advMessage("Can't Delete Files " & ex.Message, "Delete File")
        End Try
    End Sub

    ''' <summary>
    ''' The sender is the ListViewItem to open, and its noteIndx subitem selects the stored row.
    ''' </summary>
    Private Shared Sub CO_nFiles_OpenFile(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim fileBytes As Byte()
        Dim fileItem As ListViewItem
        Dim command As SqlCommand = New SqlCommand
        Dim tempPath As String = System.IO.Path.GetTempPath()
        Dim tempFileName As String = System.IO.Path.GetTempFileName()
        System.IO.File.Delete(tempFileName)
        Dim fileName As String = ""
        Dim fileExt As String = ""
        Dim reader As SqlDataReader = Nothing
        Dim selectSql As String
        Dim outputStream As FileStream
        Try
            fileItem = sender
            fileName = fileItem.Tag

            command = New SqlCommand
            command.Connection = CO_sCon1
            command.CommandType = CommandType.Text
            selectSql = CO_sSelect & " [advFile], [advFileExt], [advFileName] "

            selectSql = selectSql & CO_sFrom & " [advFile] WHERE [noteIndx] = @noteIndx"
            command.Parameters.AddWithValue("@noteIndx", fileItem.SubItems(CO_sListCabNoteIndx).Text)

            command.CommandText = selectSql

            reader = command.ExecuteReader()
            If reader.Read Then
                ' The advFile column is cast straight to a byte array, so a NULL value throws and
                ' ends up in the Catch.
                fileBytes = reader.Item("advFile")
                fileExt = reader.Item("advFileExt").ToString
                ' GetFileName strips any directory from the stored name, so "C:\docs\a.pdf"
                ' becomes "a.pdf" and resolves to a.pdf inside the temp folder.
                fileName = System.IO.Path.GetFileName(reader.Item("advFileName").ToString)
                Dim outputPath As String = System.IO.Path.GetFullPath(System.IO.Path.Combine(tempPath, fileName))
                ' The resolved file must sit directly in the temp folder. For example, a stored
                ' name of ".." resolves to the temp folder's parent, fails the comparison and
                ' throws, and so does an empty name.
                If fileName.Length = 0 OrElse Not String.Equals(System.IO.Path.GetDirectoryName(outputPath), System.IO.Path.GetFullPath(tempPath).TrimEnd(System.IO.Path.DirectorySeparatorChar), StringComparison.OrdinalIgnoreCase) Then
                    Throw New IOException("Invalid file name " & fileName)
                End If

                ' FileMode.Create overwrites any earlier temp copy that has the same name.
                outputStream = New FileStream(outputPath, FileMode.Create, FileAccess.ReadWrite)

                Using (outputStream)
                    outputStream.Write(fileBytes, 0, fileBytes.Length)
                End Using

                ' The file is launched only after the Using block has closed the stream, so the
                ' data is flushed and the file is not locked when the other program opens it.
                System.Diagnostics.Process.Start(outputPath)
            End If
            reader.Close()
        Catch ex As Exception
            CO_advMessage("Can't open File " & ex.Message, "Open File")
        Finally
            If reader IsNot Nothing Then reader.Close()
        End Try
    End Sub
#End Region


#End Region
End Class
End Namespace
