' Adds a shared event handler to the partial class that passes any exception, together with its
' sender and event arguments, to a shared handler and then rethrows it.
Imports System
Imports System.IO.Path
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Dexterity.Bridge
Imports Dynamics = Microsoft.Dexterity.Applications.Dynamics
Imports sFixedAssets = Microsoft.Dexterity.Applications.FixedAssets

Imports DynamicDotNetTWAIN
Imports Microsoft.Office.Interop.Excel
Imports GPConnNet

Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste

#Region "Fixed Asset ID"
#End Region

#Region "Batch Functions"
#End Region

#Region "Item Classes"

#Region "PC Paste"
    ''' <summary>
    ''' The standard sender and EventArgs signature lets this shared method be attached to any
    ''' EventHandler event without an instance of the class.
    ''' </summary>
    Public Shared Sub CO_FixedAssetPasteWC(ByVal sender As Object, ByVal e As EventArgs)
        Try

        Catch ex As Exception
            Call ExceptionHandling.HandleException(ex, sender, e)
            ' A bare Throw rethrows the same exception with its original stack trace, so the
            ' caller still sees the failure after it has been handled.
            Throw
        End Try
    End Sub


#End Region

#End Region
End Class
End Namespace
