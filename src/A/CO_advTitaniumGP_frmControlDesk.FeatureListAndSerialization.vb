' Holds two form event handlers with empty bodies and a shared helper that turns any object into
' an XML string without needing a form instance.
Imports System.Data.SqlClient
Imports System.IO
Imports Dyn = Microsoft.Dexterity.Applications
Imports System.Math
Imports Microsoft.Dexterity.Applications.ARDictionary
Imports Microsoft.Dexterity.Applications.SopNumberDictionary
Imports Microsoft.Dexterity.Applications.IvDictionary
Imports Microsoft.Dexterity.Applications.GlDictionary
Imports Microsoft.Dexterity.Applications.POPDictionary
Imports Microsoft.Dexterity.Applications.Dynamics
Imports Microsoft.Dexterity.Bridge
Imports System.Xml.Serialization

Namespace A
Partial Public Class CO_advTitaniumGP_frmControlDesk
    Inherits System.Windows.Forms.Form


    Private Sub CO_lvConfig_ItemChecked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles CO_lvConfig.ItemChecked
        Try

        Catch Ex As System.Exception
            Throw
        End Try
    End Sub

    Private Sub CO_btnProceedPurchase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

        Catch Ex As Exception
            Throw
        End Try
    End Sub


    Public Shared Function CO_SerializeObject(Of T)(ByVal tObj As T) As String
        Try
            ' The serializer uses the runtime type rather than T, so a derived object passed as
            ' its base type still writes its own members; a Nothing argument fails here.
            Dim ser As XmlSerializer = New XmlSerializer(tObj.GetType())
            Dim memStream As StringWriter = New StringWriter

            Try
                ser.Serialize(memStream, tObj)

                ' The text is read before the Finally disposes the writer, so the returned string
                ' is complete.
                Return memStream.ToString
            Finally

                If (Object.ReferenceEquals(memStream, Nothing) <> True) Then
                    DirectCast(memStream, IDisposable).Dispose()
                End If
            End Try
        Catch Ex As Exception
            ' Bare Throw hands serializer errors to the caller with their original stack trace.
            Throw
        End Try
    End Function


End Class
End Namespace
