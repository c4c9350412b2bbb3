' Closes every open add-in window that has no unsaved changes, then hands back a two-column
' DataTable to the caller. The fixed list of window instances on DictionaryAddIn is walked first.
' After that, a series of feature-flag checks on DictionaryAddIn decides which helper methods also
' run, and each helper receives the same table. The table is the only state passed between the
' steps, and this method adds no rows itself, so any rows in it come from those helpers. Any
' exception stops the remaining steps and is reported through DictionaryAddIn.ShowMessage rather
' than rethrown, so a table is returned in every case.
Namespace App

Partial Class LookupHandlers

#Region "User Declarations"

    ''' <summary> Closes open windows without changes and returns the result table.</summary>
    Friend Shared Function CloseFormsAndBuildTable( _
        ByVal value As String) As DataTable

        ' The table is built before the Try so that it exists, with its columns, even when closing
        ' fails, and the caller always receives a table with the same two columns.
        Dim table As New DataTable()

        ' Defines DataColumn
        Dim column As DataColumn

        ' Defines the two columns
        column = _
           table.Columns.Add( _
              StringTable.ReadString(110514))
        ' Both header names are read from StringTable by numeric key, so changing a column's name
        ' means changing that string entry rather than this code. Columns.Add with only a name
        ' creates a String-typed column, so both fields hold text.
        column = _
           table.Columns.Add( _
              StringTable.ReadString(835434))

        ' Everything that can fail, from reading a form's state to the feature helpers, sits
        ' inside this one Try. A single failure therefore skips every later form and helper, not
        ' just the one that threw.
        Try

            ' Close open windows
            With DictionaryAddIn.AddInForm01
                ' Each block applies the same rule: a form is closed only when it is open and
                ' reports no pending changes. A form with edits stays open with its edits in
                ' place, and a form that is not open is not touched. Not binds tighter than And,
                ' so the test reads as (Not IsChanged) And IsOpen. Because And does not
                ' short-circuit, both properties are read for every form. For example, IsChanged
                ' False and IsOpen True gives True And True, so Close runs, while IsChanged True
                ' gives False and the form stays.
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm02
                ' The blocks run strictly in the written order, one form after another. Adding a
                ' window means adding another identical With block at the point in this sequence
                ' where it should be closed.
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm03
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm04
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm05
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm06
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm07
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm08
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm09
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm10
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm11
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm12
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm13
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm14
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm15
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm16
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm17
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm18
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm19
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm20
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm21
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm22
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm23
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm24
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm25
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm26
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm27
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm28
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm29
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm30
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm31
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm32
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm33
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm34
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm35
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm36
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm37
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm38
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm39
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm40
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm41
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm42
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm43
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm44
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm45
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm46
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm47
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm48
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm49
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm50
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm51
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm52
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm53
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm54
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm55
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm56
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm57
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm58
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm59
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm60
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm61
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm62
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm63
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm64
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            ' These named forms sit inside the numbered run, between the sixty-fourth and
            ' sixty-fifth numbered forms, and obey the same rule. Their position affects only the
            ' order in which windows close and which ones are skipped if an earlier Close throws.
            With DictionaryAddIn.RmaUpdateForm
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.RtvMaintenanceForm
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.RtvReceivingForm
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.RtvShippingMultiUserForm
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.RtvCloseForm
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm65
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm66
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm67
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm68
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm69
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm70
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm71
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm72
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm73
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm74
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm75
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm76
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm77
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm78
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm79
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm80
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm81
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm82
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm83
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            ' ServiceEntryForm likewise sits between the eighty-third and eighty-fourth numbered
            ' forms and follows the same open-and-unchanged test.
            With DictionaryAddIn.ServiceEntryForm
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm84
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm85
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm86
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm87
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm88
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm89
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm90
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm91
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm92
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm93
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm94
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm95
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm96
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            With DictionaryAddIn.AddInForm97
                If Not .IsChanged And .IsOpen Then .Close()
            End With

            ' After the fixed list, each optional feature's windows are handled only when its flag
            ' on DictionaryAddIn is set. With a flag off, its helper is not called and contributes
            ' nothing to the table. The table is passed to every helper, and since this method
            ' writes no rows itself, whatever rows the returned table holds can only come from
            ' these calls.
            If DictionaryAddIn.AnalyticalAccountingEnabled Then
                TryCloseForm(table)
            End If

            If DictionaryAddIn.CustomerNotesEnabled Then
                Dim closed As Boolean = TryCloseSecondForm(table)
            End If

            ' The checks are independent and run one after another in the written order. Several
            ' flags may be set at once, and then each matching helper runs in turn.
            If DictionaryAddIn.FieldServiceEnabled Then
                Dim closed As Boolean = CloseAllPendingForms(table)
            End If

            If DictionaryAddIn.FixedAssetsEnabled Then
                CloseFormPair(table)
            End If

            If DictionaryAddIn.GroupDEnabled Then
                Dim closed As Boolean = CloseFormGroupD(table)
            End If

            If DictionaryAddIn.GroupBEnabled Then
                Dim closed As Boolean = CloseFormGroupB(table)
            End If

            If DictionaryAddIn.GroupCEnabled Then
                CloseFormGroupC(table)
            End If

            ' PrePaymentEnabled is checked last, so its helper runs only after every form in the
            ' fixed list and every other enabled helper has finished without throwing.
            If DictionaryAddIn.PrePaymentEnabled Then
                Dim closed As Boolean = TryCloseThirdForm(table)
            End If

        Catch ex As Exception

            ' The message joins one string-table entry with the exception's own text, takes its
            ' other two string arguments from the string table, and passes Color.Red. Nothing is
            ' rethrown, so the caller receives no exception. It gets the table as it stood when
            ' the failure happened: any rows added before it stay, and the later steps never ran.
            DictionaryAddIn.ShowMessage( _
                StringTable.ReadString(844516) & _
                ex.Message, _
                StringTable.ReadString(844573), _
                0, _
                0, _
                "", _
                Color.Red, _
                StringTable.ReadString(12546))

        End Try

        ' Reached on both success and failure, so the returned table is never Nothing and always
        ' has the two columns added above. It may hold zero rows, for example when no feature flag
        ' is set, since only the helpers can fill it.
        Return table
    End Function

#End Region
End Class
End Namespace
