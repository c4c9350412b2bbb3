' Holds three shared helpers: one runs a text query built from a code and returns the first column
' of its first row as an integer, one puts an image into Preview, and one saves an image to a
' temporary file and attaches that file.
Imports System.IO
Imports System.Data.SqlClient

Namespace App
Partial Friend Class FormEventHandlers

#Region "Globais Gestão de Fornecedores"
#End Region

  Private Shared Function ReadNumericValue(ByVal code As String) As Integer
    Dim command As New SqlCommand
    Dim reader As SqlDataReader = Nothing
    ' 330 is returned whenever no row comes back or the query throws.
    Dim sql As String, result As Integer = 330

    DictionaryAddIn.EnsureConnected(False)
    command.Connection = DictionaryAddIn.Connection
    Try
      sql = StringTable.ReadString(829921)
      ' Doubling single quotes keeps the trimmed code inside its SQL string literal.
      sql += StringTable.ReadString(830167) & code.Trim.Replace("'", "''") & StringTable.ReadString(830258)
      With command
        .CommandType = CommandType.Text
        .CommandText = sql
        .CommandTimeout = 60
        reader = .ExecuteReader()
      End With
      Dim readOk As Boolean = reader.Read()
      If reader.HasRows Then
        Select Case True
          ' Val reads only the leading number, so a non-numeric value gives 0.
          Case True : result = Val(reader(0))
        End Select
      End If
      command = Nothing
      reader.Close()
    Catch ex As Exception
      ' Errors are shown to the user, not rethrown.
      Dim answer As DialogResult = MessageBox.Show(ex.Message, StringTable.ReadString(830301), MessageBoxButtons.OK, MessageBoxIcon.Error)
    Finally
      If reader IsNot Nothing AndAlso Not reader.IsClosed Then reader.Close()
      ReadNumericValue = result
    End Try
  End Function

  Friend Shared Sub ShowPreview(ByVal image As System.Drawing.Image)
    Try
      With Preview
        .Image = image
        .BackgroundImage = image
      End With
    Catch ex As Exception
    End Try
  End Sub
  Friend Shared Sub AttachImageFile(ByVal image As System.Drawing.Image)
    Try
      Dim tempPath As String = Path.GetTempPath
      ' Temporary folder plus a random file name, with one substring replaced.
      tempPath &= StringTable.ReadString(830334) & Path.GetRandomFileName.Replace(StringTable.ReadString(830345), StringTable.ReadString(830354))
      tempPath = Path.ChangeExtension(tempPath, StringTable.ReadString(830363))
      image.Save(tempPath)
      Attachments.AddFile(tempPath, Nothing)
    Catch ex As Exception
    End Try
  End Sub

End Class
End Namespace
