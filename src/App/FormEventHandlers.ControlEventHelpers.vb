Imports System.Data.SqlClient
Imports TenTec.Windows.iGridLib
Imports System.Data.OleDb
Imports System.IO
Imports System.Reflection

Namespace App
Partial Friend Class FormEventHandlers

    Public Shared Sub PasteImageFromClipboard(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim pictureBox As PictureBox = sender
        If My.Computer.Clipboard.ContainsImage Then pictureBox.Image = My.Computer.Clipboard.GetImage
    End Sub

    Public Shared Function LookupColumnValue(ByVal table As DataTable, ByVal keyNumber As Integer, ByVal keyValue As String, Optional ByVal defaultValue As String = "") As String
        Try
            Dim rows As DataRow() = table.Select(StringTable.ReadString(793343) & keyNumber & StringTable.ReadString(793366) & keyValue.Trim & StringTable.ReadString(121241))
            Dim isSpecialKey As Boolean = (keyNumber) = 3 And keyValue.Trim = StringTable.ReadString(793393)
            Dim result As String = ("")

            If Not rows Is Nothing Then

                If rows.Length > 0 Then

                    result = rows(0).Item(2).ToString.Trim

                Else
                    result = defaultValue
                End If

            End If

            Return result
        Catch ex As Exception

            DictionaryAddIn.WriteSessionLog(StringTable.ReadString(793410), StringTable.ReadString(793489), "", ex.Message)
            Return ("")

        End Try

    End Function


    Public Shared Sub DrawRowNumber(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs)
        Try
            Dim brush As SolidBrush
            Dim foreColor As Color
            Dim foreColorValue As System.Object = sender.DefaultCellStyle.ForeColor
            foreColor = If(foreColorValue Is Nothing, New Color, CType(foreColorValue, Color))
            brush = New SolidBrush(foreColor)

            Using brush
                e.Graphics.DrawString((e.RowIndex + 1).ToString, e.InheritedRowStyle.Font, brush, e.RowBounds.Location.X + 10, e.RowBounds.Location.Y + 4)
            End Using

        Catch ex As Exception
        End Try

    End Sub


    Public Shared Sub HandleGridDataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs)
        Try
            If IsDBNull(sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                e.Cancel = True
                Return
            End If

            Dim messageResult As Boolean = DictionaryAddIn.ShowMessage(e.Exception.Message, StringTable.ReadString(793609), 0, 0, "", Nothing, StringTable.ReadString(12546))
            e.Cancel = True
        Catch ex As Exception
            DictionaryAddIn.WriteSessionLog(StringTable.ReadString(793410), StringTable.ReadString(793489), "", ex.Message)
        End Try

    End Sub

    Public Shared Sub ResetDockOnEscape(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim keyCode As Keys = e.KeyCode

        Select Case keyCode
            Case Keys.Escape
                sender.Dock = DockStyle.None

        End Select

    End Sub


    Public Shared Sub AnchorControlOnLoad(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim control As Control = sender
            control.Dock = DockStyle.None
            control.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        Catch ex As Exception
        End Try


    End Sub


    Public Shared Sub OpenLinkOnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Try
            Dim linkLabel As daltaDex.advLinkLabel = sender
            linkLabel.LinkVisited = True
            If e.Link.LinkData.ToString.Length > 4 Then

                Select Case e.Link.LinkData.ToString.Trim.ToUpper.Substring(0, 4)
                    Case StringTable.ReadString(793703)
                        Dim linkProcess As System.Diagnostics.Process = System.Diagnostics.Process.Start(e.Link.LinkData.ToString)

                End Select

            End If


        Catch ex As Exception
        End Try
    End Sub


    Public Shared Sub FilterKeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim allowedChars As String = ""
        Dim blockAll As Boolean = False
        Dim traceResult As Boolean = DictionaryAddIn.WriteTrace(StringTable.ReadString(793712), StringTable.ReadString(9819), StringTable.ReadString(109851))

        Try
            If sender.Tag Is Nothing = False Then

                Dim tagValue As Object = GetType(Strings).InvokeMember(StringTable.ReadString(793770), BindingFlags.InvokeMethod Or BindingFlags.Public Or BindingFlags.Static, Nothing, Nothing, New Object() {sender.Tag})

                Select Case tagValue
                    Case StringTable.ReadString(113241)
                        allowedChars = StringTable.ReadString(793781)
                        Exit Select
                    Case StringTable.ReadString(792905), StringTable.ReadString(792922), StringTable.ReadString(792929), StringTable.ReadString(792944)
                        allowedChars = StringTable.ReadString(793806)
                        Exit Select
                    Case StringTable.ReadString(792957), StringTable.ReadString(792968), StringTable.ReadString(792983), StringTable.ReadString(792998)
                        allowedChars = StringTable.ReadString(793827)
                        Exit Select
                End Select

                If (blockAll) Or (allowedChars.IndexOf(e.KeyChar) = -1 And (allowedChars.Trim <> "") And Not (e.KeyChar = ChrW(0) Or e.KeyChar = ChrW(7) Or e.KeyChar = ChrW(8) Or e.KeyChar = ChrW(9) Or e.KeyChar = ChrW(10) Or e.KeyChar = ChrW(12) Or e.KeyChar = ChrW(13) Or e.KeyChar = ChrW(27) Or e.KeyChar = ChrW(127))) Then
                    e.Handled = True
                End If


            End If

        Catch ex As Exception
            DictionaryAddIn.WriteSessionLog(StringTable.ReadString(793852), StringTable.ReadString(793712), "", ex.Message)
        End Try

    End Sub

    Private Shared Sub SaveFileToDatabase(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim sql As String
        Dim command As New SqlCommand
        Dim reader As SqlDataReader = Nothing
        Dim listItem As System.Windows.Forms.ListViewItem
        Dim fileIcon As System.Drawing.Icon
        Dim fileInfo As System.IO.FileInfo
        Dim filePath As String = ""
        Dim thumbnail As Image
        Dim fileBytes As Byte()
        Dim iconBytes() As Byte = Nothing

        Try
            listItem = sender
            filePath = listItem.Tag

            If System.IO.File.Exists(filePath) = False Then
                Exit Sub
            End If

            fileInfo = New System.IO.FileInfo(filePath)

            If fileInfo.Extension.Replace(StringTable.ReadString(96365), "").Trim <> "" AndAlso StringTable.ReadString(793925).Contains(fileInfo.Extension.Replace(StringTable.ReadString(96365), "").ToUpper.Trim) Then
                Dim messageResult As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(794026) & fileInfo.Extension, StringTable.ReadString(794103), 0, 0, "", System.Drawing.Color.Red, StringTable.ReadString(12546))
                listItem.Remove()
                Exit Sub
            End If

            If (fileInfo.Length > 20971520) Then
                Dim messageResult As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(794140) & fileInfo.Length.ToString(StringTable.ReadString(107892)), StringTable.ReadString(794103), 0, 0, "", System.Drawing.Color.Red, StringTable.ReadString(12546))
                listItem.Remove()
                Exit Sub
            End If

            If (listItem.SubItems(2).Text.Trim = "") Then
                Exit Sub
            End If


            If (filePath.Trim.Substring(1, 1) <> StringTable.ReadString(12026)) Then
                fileIcon = System.Drawing.Icon.ExtractAssociatedIcon(filePath)
                Dim iconHandle As IntPtr = IntPtr.Zero
                If (fileInfo.Extension.Trim <> "" AndAlso StringTable.ReadString(12029).Contains(fileInfo.Extension.ToUpper.Trim)) Then
                    Using sourceImage As Image = Image.FromFile(filePath)

                        thumbnail = sourceImage.GetThumbnailImage(80, 80, Nothing, New IntPtr)

                        Using iconBitmap As New Bitmap(thumbnail)
                            iconHandle = iconBitmap.GetHicon()
                        End Using
                        thumbnail.Dispose()
                        fileIcon.Dispose()
                        fileIcon = Icon.FromHandle(iconHandle)
                        thumbnail = sourceImage.GetThumbnailImage(32, 32, Nothing, New IntPtr)
                        thumbnail.Dispose()
                    End Using
                End If

                Using stream As New MemoryStream
                    fileIcon.Save(stream)
                    iconBytes = stream.ToArray
                End Using
                fileIcon.Dispose()
                If iconHandle <> IntPtr.Zero Then DictionaryAddIn.DestroyIcon(iconHandle)

            End If

            Using fileStream As FileStream = New FileStream(filePath, FileMode.Open, FileAccess.Read)
                Using binaryReader As New BinaryReader(fileStream)
                    fileBytes = binaryReader.ReadBytes(fileStream.Length)
                End Using
            End Using

            command.Connection = DictionaryAddIn.ReportConnection
            sql = StringTable.ReadString(794207)
            sql &= StringTable.ReadString(794288)
            sql &= StringTable.ReadString(794413)
            sql &= StringTable.ReadString(794543)
            sql &= StringTable.ReadString(794656)
            sql &= StringTable.ReadString(794679)
            sql &= StringTable.ReadString(794700)
            sql &= StringTable.ReadString(794719)
            sql &= StringTable.ReadString(794748)
            sql &= StringTable.ReadString(794771) & DictionaryAddIn.ClientName & StringTable.ReadString(12134) & Environment.UserDomainName & StringTable.ReadString(12026) & Environment.UserName & StringTable.ReadString(794784)
            sql &= StringTable.ReadString(18808) & fileInfo.CreationTime.ToShortDateString & StringTable.ReadString(108849) & fileInfo.CreationTime.ToShortTimeString & StringTable.ReadString(794799)
            sql &= StringTable.ReadString(18808) & Now.ToString & StringTable.ReadString(794799)

            sql &= fileInfo.Length.ToString & StringTable.ReadString(96368)

            sql &= StringTable.ReadString(794804)
            sql &= StringTable.ReadString(794833)
            sql &= StringTable.ReadString(794850)
            sql &= StringTable.ReadString(794861)
            sql &= StringTable.ReadString(794882)
            sql &= StringTable.ReadString(794913)
            sql &= StringTable.ReadString(794926)
            sql &= StringTable.ReadString(794957)
            sql &= StringTable.ReadString(794962)

            command.Parameters.Add(StringTable.ReadString(795021), SqlDbType.VarChar, 100).Value = listItem.SubItems(1).Text
            command.Parameters.Add(StringTable.ReadString(795040), SqlDbType.VarChar, 75).Value = listItem.SubItems(2).Text
            command.Parameters.Add(StringTable.ReadString(795057), SqlDbType.VarChar, 250).Value = filePath
            command.Parameters.Add(StringTable.ReadString(795084), SqlDbType.VarChar, 65).Value = listItem.SubItems(3).Text
            command.Parameters.Add(StringTable.ReadString(795105), SqlDbType.VarChar, 65).Value = My.Computer.Name
            command.Parameters.Add(StringTable.ReadString(795132), SqlDbType.VarChar, 10).Value = listItem.SubItems(4).Text
            command.Parameters.Add(StringTable.ReadString(795147), SqlDbType.VarChar, 250).Value = fileInfo.Name
            command.Parameters.Add(StringTable.ReadString(795166), SqlDbType.VarChar, 50).Value = fileInfo.Extension

            If (iconBytes IsNot Nothing) Then
                command.Parameters.Add(StringTable.ReadString(795195), SqlDbType.VarBinary, iconBytes.Length).Value = iconBytes
            Else
                command.Parameters.Add(StringTable.ReadString(795195), SqlDbType.VarBinary, -1).Value = DBNull.Value
            End If

            command.Parameters.Add(StringTable.ReadString(794926), SqlDbType.VarBinary, fileBytes.Length).Value = fileBytes

            command.CommandText = sql
            command.Connection = DictionaryAddIn.ReportConnection

            reader = command.ExecuteReader

            If reader.Read Then
                listItem.SubItems(0).Text = reader.Item(0).ToString
            End If

        Catch ex As Exception
            Dim messageResult As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(795206) & filePath & StringTable.ReadString(795279) & ex.Message, StringTable.ReadString(795298), 0, 0, "", System.Drawing.Color.Red, StringTable.ReadString(12546))
        Finally
            If reader IsNot Nothing Then reader.Close()
        End Try

    End Sub

End Class
End Namespace
