Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop.Excel
Imports Dialogs = Microsoft.Dexterity.Applications.Dialogs
Imports Microsoft.Dexterity.Bridge

Namespace A
Partial Public Class CO_advTitaniumGP_tgpReportGeneration


    ''' <summary>
    ''' ByRef so the caller's variable is cleared; it is set to Nothing even when the release
    ''' throws, for example on a non-COM object.
    ''' </summary>
    Private Sub CO_ReleaseObject(ByRef e As Object)
        Try
            Dim liReleaseCount As Integer = Marshal.ReleaseComObject(e)
            e = Nothing
        Catch ex As Exception
            e = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Returns the shared reports folder under the all-users Documents folder, creating it on first
    ''' use.
    ''' </summary>
    Private Function CO_GetUserDataPath() As String
        Dim strPath As String
        Try

            ' Get the shared documents folder
            strPath = _
                  Environment.GetFolderPath(System.Environment.SpecialFolder.CommonDocuments)

            ' Combine the new folder name with the documents path
            strPath = Path.Combine(strPath, "advTitaniumGPReports")

            ' Verify the directory exists. If it does not
            ' then create it
            If Directory.Exists(strPath) = False Then
                ' Create the directory
                Dim di As DirectoryInfo = _
                    Directory.CreateDirectory(strPath)
            End If ' End the if structure used to test
            ' if the new directory exists
            Return strPath ' Return the path

        Catch ex As Exception
            Throw
        End Try
    End Function

End Class
End Namespace
