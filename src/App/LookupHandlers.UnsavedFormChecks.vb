' Sweeps groups of add-in forms, closing each form that reports no changes and noting each form
' that does. Every function does the same thing for each of its forms: if IsChanged is true, it
' appends the form's text plus a shared string-table suffix to a local message; otherwise it calls
' Close. Each function returns True only when that message is non-empty. Exceptions go to the log
' file instead of being raised, so a failure partway through a group skips that group's remaining
' forms.
Imports TenTec.Windows.iGridLib
Imports System.ServiceModel
Imports Dynamics
Imports Microsoft.Win32
Imports System.Runtime.InteropServices.Marshal
Imports System.Security.Cryptography
Imports System.Net.Http
Imports System.Net.Http.Headers


Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Menu


Imports System.Windows.Forms

Namespace App
Partial Friend Class LookupHandlers



    ''' <summary>
    ''' Handles the dimension code form and, unlike the other functions here, adds a row to
    ''' formTable with a name column and a status column.
    ''' </summary>
    Friend Shared Function ReportUnsavedForms(ByRef formTable As DataTable) As Boolean

        Dim message As String = ""

        Try
            If DictionaryAddIn.DimensionCodeForm.IsChanged Then
                message &= DictionaryAddIn.DimensionCodeForm.ToString & StringTable.ReadString(16995)
            Else
                DictionaryAddIn.DimensionCodeForm.Close()
            End If

            ' This check runs after the Close attempt, so an unchanged form gets a row only if it
            ' still reports open, while a changed form always gets one.
            If DictionaryAddIn.DimensionCodeForm.IsChanged Or DictionaryAddIn.DimensionCodeForm.IsOpen Then
                ' IIf evaluates all its arguments, so every string-table lookup runs whatever the
                ' status. Changed wins over open, and the name has the text from entry 844121
                ' removed.
                formTable.Rows.Add(New Object() {DictionaryAddIn.DimensionCodeForm.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.DimensionCodeForm.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.DimensionCodeForm.IsOpen, StringTable.ReadString(835553), ""))})
            End If
            ' The message text is not shown anywhere; the result depends only on whether anything
            ' was appended to it.
            ReportUnsavedForms = (message.Length > 0)


        Catch ex As Exception
            ' On this path the function result was never assigned, so the caller receives False,
            ' the Boolean default.
            AppendLineToLogFile(ex.Message)
        End Try

    End Function


    ''' <summary>
    ''' Runs the same check-or-close step for the customer notes form only; formTable is not
    ''' written.
    ''' </summary>
    Friend Shared Function CloseUnchangedMainForm(ByRef formTable As DataTable) As Boolean

        Dim message As String = ""

        Try
            If DictionaryAddIn.CustomerNotesForm.IsChanged Then
                message &= DictionaryAddIn.CustomerNotesForm.ToString & StringTable.ReadString(16995)
            Else
                DictionaryAddIn.CustomerNotesForm.Close()
            End If
            CloseUnchangedMainForm = (message.Length > 0)
        Catch ex As Exception
            AppendLineToLogFile(ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Visits nine detail forms in a fixed order, leaving each changed form open and closing each
    ''' unchanged one. For example, if only the transfer and RTV close forms are changed, the other
    ''' seven are closed and the function returns True.
    ''' </summary>
    Friend Shared Function CloseUnchangedDetailForms(ByRef formTable As DataTable) As Boolean


        Dim message As String = ""

        Try
            If DictionaryAddIn.ServiceEntryForm.IsChanged Then
                message &= DictionaryAddIn.ServiceEntryForm.ToString & StringTable.ReadString(16995)
            Else
                DictionaryAddIn.ServiceEntryForm.Close()
            End If

            If DictionaryAddIn.TransferEntryForm.IsChanged Then
                message &= DictionaryAddIn.TransferEntryForm.ToString & StringTable.ReadString(16995)
            Else
                DictionaryAddIn.TransferEntryForm.Close()
            End If

            If DictionaryAddIn.RmaUpdateForm.IsChanged Then
                message &= DictionaryAddIn.RmaUpdateForm.ToString & StringTable.ReadString(16995)
            Else
                DictionaryAddIn.RmaUpdateForm.Close()
            End If

            If DictionaryAddIn.RtvMaintenanceForm.IsChanged Then
                message &= DictionaryAddIn.RtvMaintenanceForm.ToString & StringTable.ReadString(16995)
            Else
                DictionaryAddIn.RtvMaintenanceForm.Close()
            End If

            If DictionaryAddIn.RtvReceivingForm.IsChanged Then
                message &= DictionaryAddIn.RtvReceivingForm.ToString & StringTable.ReadString(16995)
            Else
                DictionaryAddIn.RtvReceivingForm.Close()
            End If

            If DictionaryAddIn.RtvShippingMultiUserForm.IsChanged Then
                message &= DictionaryAddIn.RtvShippingMultiUserForm.ToString & StringTable.ReadString(16995)
            Else
                DictionaryAddIn.RtvShippingMultiUserForm.Close()
            End If

            If DictionaryAddIn.RtvCloseForm.IsChanged Then
                message &= DictionaryAddIn.RtvCloseForm.ToString & StringTable.ReadString(16995)
            Else
                DictionaryAddIn.RtvCloseForm.Close()
            End If

            If DictionaryAddIn.ContractMaintenanceForm.IsChanged Then
                message &= DictionaryAddIn.ContractMaintenanceForm.ToString & StringTable.ReadString(16995)
            Else
                DictionaryAddIn.ContractMaintenanceForm.Close()
            End If

            If DictionaryAddIn.SerialMaintenanceForm.IsChanged Then
                message &= DictionaryAddIn.SerialMaintenanceForm.ToString & StringTable.ReadString(16995)
            Else
                DictionaryAddIn.SerialMaintenanceForm.Close()
            End If

            CloseUnchangedDetailForms = (message.Length > 0)
        Catch ex As Exception
            AppendLineToLogFile(ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Runs the same step for the book and general maintenance forms.
    ''' </summary>
    Friend Shared Function CloseUnchangedSummaryForms(ByRef formTable As DataTable) As Boolean

        Dim message As String = ""

        Try
            If DictionaryAddIn.BookMaintenanceForm.IsChanged Then
                message &= DictionaryAddIn.BookMaintenanceForm.ToString & StringTable.ReadString(16995)
            Else
                DictionaryAddIn.BookMaintenanceForm.Close()
            End If

            If DictionaryAddIn.GeneralMaintenanceForm.IsChanged Then
                message &= DictionaryAddIn.GeneralMaintenanceForm.ToString & StringTable.ReadString(16995)
            Else
                DictionaryAddIn.GeneralMaintenanceForm.Close()
            End If

            CloseUnchangedSummaryForms = (message.Length > 0)
        Catch ex As Exception
            ' An exception from either form's check or Close ends the sweep and leaves the result
            ' False.
            AppendLineToLogFile(ex.Message)
        End Try

    End Function
End Class
End Namespace
