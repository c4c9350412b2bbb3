' Helpers for the exporter: one releases a COM reference and clears the caller's variable, and the
' other returns a per-user data folder under the application data path, creating it when needed.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace App

    Friend Partial Class ExcelReportExporter

        ''' <summary>
        ''' The variable is set to Nothing whether or not the release throws, so the caller never
        ''' keeps a reference to a released object.
        ''' </summary>
        Private Sub ReleaseCom(ByRef obj As Object)
            Try
                Dim refCount As Integer = Marshal.ReleaseComObject(obj)
                obj = Nothing
            Catch ex As Exception
                obj = Nothing
            End Try
        End Sub

        Private Function GetDataFolder() As String
            Dim folder As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
            folder = Path.Combine(folder, StringTable.ReadString(3789783))
            If Not Directory.Exists(folder) Then
                Directory.CreateDirectory(folder)
            End If
            Return folder
        End Function

    End Class

End Namespace
