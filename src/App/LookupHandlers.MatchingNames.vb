' Runs a query read from the string table and joins column zero of each row whose column one
' matches a fixed string.
Option Explicit On


Imports Dynamics
Imports System.ServiceModel
Imports System.Web.Services
Imports System.Data.Services.Client
Imports TenTec.Windows.iGridLib
Imports System.Net.Http
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math

Namespace App

    Partial Friend Class LookupHandlers


        Friend Shared Function ReadMatchingNames() As String

            Dim Resultado As String = ""
            Dim SQL As String
            Dim dts As DataTable
            Try
                SQL = StringTable.ReadString(844389)

                dts = BuildStatusTable(SQL)
                For Each dr As DataRow In dts.Rows
                    If dr(1).ToString() = StringTable.ReadString(835538) Then
                        ' A separator follows every match, so a non-empty result ends with one.
                        Resultado = Resultado & dr(0).ToString() & StringTable.ReadString(798982)
                    End If
                Next
            Catch ex As Exception
                Call DictionaryAddIn.ShowMessage(StringTable.ReadString(844414) & ex.Message, StringTable.ReadString(844473), 0, 0, "", Color.Red, StringTable.ReadString(12546))
            End Try

            ' After a shown error, names gathered before it are still returned, and no match gives
            ' an empty string.
            Return Resultado
        End Function

    End Class

End Namespace
