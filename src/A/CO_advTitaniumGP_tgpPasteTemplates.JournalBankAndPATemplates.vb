' Builds four paste templates (GL journal entry, bank transaction, PA timesheet and PA
' miscellaneous log) as HTML-style table text and passes each to CO_HtmlToClipBoard. Each shared
' method follows the same order. It clears the clipboard, starts with a version line taken from
' the executing assembly, and adds a title cell. It then adds column-name and data-type cells
' according to switches read from CO_advTitaniumGP_TitaniumGP, closes the table and hands the text
' on. The switches are shared state read at the moment of the call, so they must be set before a
' method runs to affect its output. On any exception the text built so far goes to
' ExceptionHandling.HandleException and the exception is rethrown to the caller.
Imports Dynamics = Microsoft.Dexterity.Applications.Dynamics
Imports System.Windows.Forms
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Reflection
Imports Microsoft.VisualBasic
Imports System
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Shell
Namespace A
    Partial Public Class CO_advTitaniumGP_tgpPasteTemplates
        ''' <summary>
        ''' Produces the GL journal entry template. CO_TemplateMultiDocument decides whether the
        ''' "Columns:" label and the column-name cell are included, while the data-type cell is
        ''' appended in every case.
        ''' </summary>
        Public Shared Sub CO_GetJournalEntryTemplate()
            ' Declared without a value, so if Clipboard.Clear throws before the first assignment,
            ' HandleException receives Nothing as the text.
            Dim strJE As String
            Try
                ' Clearing happens before any text is built, so a failure later in the method
                ' still leaves the clipboard empty rather than holding its earlier content.
                ' Windows Forms clipboard calls need an STA thread and throw when made from any
                ' other thread.
                Clipboard.Clear()

                strJE = "Titanium Paste Template - Version " & Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString() & vbNewLine
                strJE += "<table>" & vbNewLine
                strJE += "    <td>GL Journal Entry</td>" & vbNewLine
                strJE += "</tr>" & vbNewLine
                strJE += "<tr>" & vbNewLine
                strJE += ""

                ' When the switch is off, neither the label nor the list of names is added, and
                ' the template holds only the version line, the title and the data-type cell.
                If CO_advTitaniumGP_TitaniumGP.CO_TemplateMultiDocument Then
                    strJE += "    <td>Columns:</td>" & vbNewLine
                    strJE += "    <td>Journal_ID, Paste_Action, SourceDoc, GL_Transaction_Date, Posting_Date, Entry_Description, Is_Multicurrency, Paste_Option, Source_Document_Number, Source_Document_Date, Currency_ID, Exchange_Rate, Exchange_Rate_Calculation_Method, Exchange_Rate_Computation_Method, Exchange_Rate_Variance, Reference, Batch, Batch_Source, Origin, Starting_Date, GL_Period_Number, GL_Year, GL_Series_Type, Insert_Into_History, Use_Next_Available_Number, Financial_Dimension_ID, Starting_Edit_Date, GL_Posting_Mode, Transaction_Currency_ID, Transaction_Rate, Rate_Calculation, TSC_Transaction, TSC_Transaction_Date, Transaction_Reference, Account_Number, Transaction_Description, Transaction_Amount, Debit_Credit, Current_Distribution_Amount, AA_ID, Activity_ID, Calculate_Quantity, Quantity, Unit_of_Measure, Transaction_Location, Compound_Creation</td>" & vbNewLine
                    strJE += ""
                    strJE += ""
                    strJE += ""
                End If

                strJE += ""
                strJE += ""
                If CO_advTitaniumGP_TitaniumGP.CO_TemplateIncludeExchangeRate Then strJE += ""
                ' Appended regardless of any switch. Each comma-separated entry describes what a
                ' column expects: "Date: MM-dd-yyyy" asks for month, day and four-digit year
                ' separated by hyphens, and "numeric: 0 or 1" marks a two-valued flag.
                strJE += "    <td>Criteria, Actions, Criteria, string, Date: MM-dd-yyyy, Date: MM-dd-yyyy, string, numeric: 0 or 1, string, string, Date: MM-dd-yyyy, string, Date: MM-dd-yyyy, Date: MM-dd-yyyy, numeric, numeric, string, string, string, string, string, string, string, numeric, string, Date: MM-dd-yyyy, string, Date: MM-dd-yyyy, numeric, Date: MM-dd-yyyy, string, string, string, numeric, string, string, string, Date: MM-dd-yyyy, numeric, numeric, Date: MM-dd-yyyy, string, numeric, numeric, string, string, numeric, string, string, string, string, string, numeric, numeric, string, string, numeric, numeric, numeric, string, string, string, string</td>" & vbNewLine
                strJE += ""

                If CO_advTitaniumGP_TitaniumGP.CO_TemplateMultiDocument Then
                    strJE += ""
                    strJE += ""
                    strJE += ""
                    strJE += ""
                    strJE += ""
                    strJE += ""
                    strJE += ""
                    strJE += ""
                End If

                If CO_advTitaniumGP_TitaniumGP.CO_TemplateIncludeExchangeRate Then
                    strJE += ""
                    strJE += ""
                    strJE += ""
                    strJE += ""
                    strJE += ""
                    strJE += ""
                    strJE += ""
                    strJE += ""
                    strJE += ""
                    strJE += ""
                    strJE += ""
                    strJE += ""
                    strJE += ""
                    strJE += ""
                End If

                strJE += ""
                strJE += ""
                strJE += ""
                strJE += ""

                If CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended Then
                    strJE += ""
                    strJE += ""
                    strJE += ""
                    strJE += ""
                    strJE += ""
                    strJE += ""
                    strJE += ""
                    strJE += ""
                End If

                If CO_advTitaniumGP_TitaniumGP.CO_TemplateMultiDocument Then strJE += ""

                If CO_advTitaniumGP_TitaniumGP.CO_TemplateAA Then
                    strJE += ""
                    strJE += ""
                    strJE += ""
                    strJE += ""
                    strJE += ""
                    strJE += ""
                    strJE += ""
                    strJE += ""
                    strJE += ""
                    strJE += ""
                    strJE += ""
                End If

                ' Reached only when every earlier step succeeded, so an exception before this
                ' point leaves the table unclosed in the text passed to HandleException.
                strJE += "</table>"

                ' The hand-off sits inside the Try. A failure in CO_HtmlToClipBoard is therefore
                ' reported with the finished text and then rethrown like any other failure.
                CO_HtmlToClipBoard(strJE)
            Catch ex As Exception

                ' Receives the exception together with whatever text had been built up to the
                ' point where the build stopped.
                ExceptionHandling.HandleException(ex, strJE)
                ' A bare Throw rethrows the same exception with its original stack trace, so the
                ' caller still sees the failure after it is logged.
                Throw

            End Try
        End Sub

        ''' <summary>
        ''' Produces the bank transaction template. Here CO_TemplateExtended, not
        ''' CO_TemplateMultiDocument, decides whether the label and column-name cell appear, and the
        ''' data-type cell is appended either way.
        ''' </summary>
        Public Shared Sub CO_GetBankTransactionTemplate()
            Dim strBT As String
            Try
                Clipboard.Clear()

                ' Uses the same first-line format as the journal template, so only the title cell
                ' tells one template's text from another's.
                strBT = "Titanium Paste Template - Version " & Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString() & vbNewLine
                strBT += "<table>" & vbNewLine
                strBT += "    <td>Bank Transaction</td>" & vbNewLine
                strBT += "</tr>" & vbNewLine
                strBT += "<tr>" & vbNewLine
                strBT += ""

                ' Gates both the "Columns:" label and the long name list as a pair, so with the
                ' switch off neither is present.
                If CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended Then
                    strBT += "    <td>Columns:</td>" & vbNewLine
                    strBT += "    <td>Paste_Action, Import_Definition_ID, Import_Definition_PM, Use_Sequence, Sequence_Number, Validate_Input_Values, Move_Transaction_Amount_to_Distribution, Is_Multicurrency, Origin, Batch_ID, Transaction_Description, Exchange_Rate_Created_In_Partner_System, Trip_Details, Trip_Name, Trip_Type, Trip_Purpose, Trip_From, Trip_To, Trip_Start_Date, Trip_End_Date, Trip_Duration, Currency_ID, Exchange_Rate, Exchange_Rate_Calculation_Method, Exchange_Rate_Computation_Method, Exchange_Rate_Variance, Transaction_Reference, Transaction_Source, Source_Document_Number, Source_Document_Date, Financial_Dimension_ID, Starting_Edit_Date, Ending_Edit_Date, Include_Exclude_From_Reconciliation, Date, Check_Receipt_Number, Journal_Entry, Reconcile_Status, Reconcile_Status_Date, Reconcile_Source_Document_Number, Reconcile_Source_Document_Date, Transaction_Amount, Debit_Credit, Current_Distribution_Amount, AA_ID, Activity_ID, Calculate_Quantity, Quantity, Unit_of_Measure, Transaction_Location, Compound_Creation</td>" & vbNewLine
                    strBT += ""
                    strBT += ""
                    strBT += ""
                    strBT += ""
                    strBT += ""
                    strBT += ""
                    strBT += ""
                    strBT += ""
                    strBT += ""
                    strBT += ""
                    strBT += ""
                End If

                strBT += ""
                strBT += ""
                strBT += ""
                strBT += ""

                If CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended Then
                    strBT += ""
                    strBT += ""
                    strBT += ""
                    strBT += ""
                    strBT += ""
                    strBT += ""
                    strBT += ""
                    strBT += ""
                    strBT += ""
                    strBT += ""
                    strBT += ""
                    strBT += ""
                    strBT += ""
                End If

                ' Always appended, outside both CO_TemplateExtended blocks. Unlike the journal
                ' list, several flags here are limited to 1 or 2 rather than 0 or 1.
                strBT += "    <td>Criteria, Actions, Actions, Criteria, Actions, Criteria, Criteria, Actions, Criteria, string, string, string, string, string, Criteria, Date: MM-dd-yyyy, Date: MM-dd-yyyy, numeric, numeric, string, string, string, string, string, string, string, numeric, string, string, string, Date: MM-dd-yyyy, string, Date: MM-dd-yyyy, Date: MM-dd-yyyy, numeric, string, string, string, Date: MM-dd-yyyy, numeric, numeric: 1 or 2, Date: MM-dd-yyyy, string, numeric, numeric, string, string, numeric: 0 or 1, string, string, string, string, string, string, string, numeric, numeric: 1 or 2, string, string, numeric, numeric: 1 or 2, numeric, string, string, string, string</td>" & vbNewLine
                strBT += ""
                strBT += ""
                strBT += ""
                strBT += "</table>"

                ' As in the journal template, a failure here is caught below with the complete
                ' text and rethrown.
                CO_HtmlToClipBoard(strBT)

            Catch ex As Exception

                ' Same reporting and rethrow as the journal template. strBT is still Nothing here
                ' if clearing the clipboard failed.
                ExceptionHandling.HandleException(ex, strBT)
                Throw

            End Try
        End Sub

        ''' <summary>
        ''' Produces the PA timesheet template. CO_TemplateMultiDocument gates both the label and
        ''' the column names, while the data-type cell always follows.
        ''' </summary>
        Public Shared Sub CO_GetPATimesheetTemplate()
            Dim strTimesheet As String
            Try
                Clipboard.Clear()

                strTimesheet = "Titanium Paste Template - Version " & Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString() & vbNewLine
                strTimesheet += "<table>" & vbNewLine
                strTimesheet += "    <td>PA Timesheet</td>" & vbNewLine
                strTimesheet += "</tr>" & vbNewLine
                strTimesheet += "<tr>" & vbNewLine
                strTimesheet += ""
                strTimesheet += ""

                ' With the switch off, the title row is followed directly by the data-type cell.
                If CO_advTitaniumGP_TitaniumGP.CO_TemplateMultiDocument Then
                    ' The branch is chosen by the current UI culture name, but every name falls to
                    ' Case Else. As a result, the same label and names are added for any culture,
                    ' including an empty invariant name.
                    Select Case System.Globalization.CultureInfo.CurrentUICulture().Name
                        Case Else
                            strTimesheet += "    <td>Columns:</td>" & vbNewLine
                            strTimesheet += "    <td>Type_of_Policy, Policy_Description, Timesheet_Group_ID, Employee_ID, Paste_Action, Type_of_Policy, Policy_ID, Policy_ID, Hour_Worked, Total_Hours_Worked, Use_Rate_from_Employee_Rates_Register, Type_of_Activity, Activity_ID, Activity_Rate, Starting_Rate_Calculation_Field, Use_Cost_Category_from_Activity_Register, Type_of_Cost_Category, Cost_Category_ID, Cost_Category_Rate, Starting_Rate_Calculation_Field, Cost_Category_ID, Quantity_to_Bill, Type_of_Item, Item_Number, Quantity_to_Bill, Starting_Rate_Calculation_Field, Credit_Quantity, Type_of_Item, Item_Number, Credit_Quantity</td>" & vbNewLine
                    End Select
                End If

                strTimesheet += ""
                ' Appended for every call. It mixes flags limited to 0 or 1 with ones limited to 1
                ' or 2, so the expected value range differs from column to column.
                strTimesheet += "    <td>Criteria, Criteria, Criteria, Criteria, Actions, Criteria, Criteria, Criteria, numeric, numeric, numeric: 0 or 1, string, string, numeric, numeric: 1 or 2, string, numeric: 0 or 1, string, string, numeric, string, string, numeric, numeric, numeric, string, string, numeric</td>" & vbNewLine
                strTimesheet += ""
                strTimesheet += ""
                strTimesheet += ""
                strTimesheet += ""

                If CO_advTitaniumGP_TitaniumGP.CO_TemplateMultiDocument Then
                    strTimesheet += ""
                    strTimesheet += ""
                    strTimesheet += ""
                    strTimesheet += ""
                    strTimesheet += ""
                    strTimesheet += ""
                    strTimesheet += ""
                    strTimesheet += ""
                    strTimesheet += ""
                    strTimesheet += ""
                End If

                strTimesheet += ""
                strTimesheet += ""
                strTimesheet += ""
                strTimesheet += ""
                strTimesheet += ""
                strTimesheet += ""
                strTimesheet += ""
                strTimesheet += ""
                strTimesheet += ""
                strTimesheet += ""
                strTimesheet += ""
                strTimesheet += ""
                strTimesheet += ""
                strTimesheet += ""
                strTimesheet += ""
                strTimesheet += "</table>"

                ' Called inside the Try, so any failure here reaches the handler below along with
                ' the complete text.
                CO_HtmlToClipBoard(strTimesheet)

            Catch ex As Exception

                ' Passes the partial or complete timesheet text with the exception, then rethrows
                ' so the caller still sees the failure.
                ExceptionHandling.HandleException(ex, strTimesheet)
                Throw

            End Try
        End Sub

        ''' <summary>
        ''' Produces the PA miscellaneous log template. Unlike the other three, it appends the
        ''' column-name cell unconditionally, and CO_TemplateMultiDocument only decides whether the
        ''' "Columns:" label precedes it.
        ''' </summary>
        Public Shared Sub CO_GetPAMiscellaneousLogTemplate()
            Dim strMiscLog As String
            Try
                Clipboard.Clear()

                strMiscLog = "Titanium Paste Template - Version " & Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString() & vbNewLine
                strMiscLog += "<table>" & vbNewLine
                strMiscLog += "    <td>PA Miscellaneous Log</td>" & vbNewLine
                strMiscLog += "</tr>" & vbNewLine
                strMiscLog += "<tr>" & vbNewLine
                strMiscLog += ""

                ' When the switch is off, the name list still follows the title row, just without
                ' its label cell.
                If CO_advTitaniumGP_TitaniumGP.CO_TemplateMultiDocument Then
                    ' Every UI culture name falls through to Case Else, so the label is the same
                    ' whatever the culture.
                    Select Case System.Globalization.CultureInfo.CurrentUICulture().Name
                        Case Else
                            strMiscLog += "    <td>Columns:</td>" & vbNewLine
                    End Select
                End If
                ' Added for every call, whether or not the label above was written. No data-type
                ' cell is appended anywhere in this method, unlike the other three templates.
                strMiscLog += "    <td>Paste_Action, Misc_Log_Entry_Batch_ID, Misc_Log_Entry_Date, Displayed_On_Time_Sheet, Additional_ID_Code, Misc_Log_Entry_Description, Type_of_Policy, Policy_Description, Type_of_Policy, Policy_ID, Policy_ID, Quantity, Use_Default_Rate_Defined_for_Selected_Policy, Rate_Calculation_Unit_of_Measure, Unit_Rate, Amount, Type_of_Activity, Activity_ID, Starting_Rate_Calculation_Field, Activity_Rate, Amount, Use_Cost_Category_from_Activity_Register, Type_of_Cost_Category, Cost_Category_ID, Starting_Rate_Calculation_Field, Cost_Category_Rate, Quantity, Amount</td>" & vbNewLine

                If CO_advTitaniumGP_TitaniumGP.CO_TemplateMultiDocument Then
                    strMiscLog += ""
                    strMiscLog += ""
                    strMiscLog += ""
                    strMiscLog += ""
                    strMiscLog += ""
                    strMiscLog += ""
                    strMiscLog += ""
                    strMiscLog += ""
                    strMiscLog += ""
                    strMiscLog += ""
                    strMiscLog += ""
                End If

                strMiscLog += ""
                strMiscLog += ""
                strMiscLog += ""
                strMiscLog += ""
                strMiscLog += ""
                strMiscLog += ""
                strMiscLog += ""
                strMiscLog += ""
                strMiscLog += ""
                strMiscLog += ""
                strMiscLog += ""

                If CO_advTitaniumGP_TitaniumGP.CO_TemplateMultiDocument Then
                    strMiscLog += ""
                    strMiscLog += ""
                    strMiscLog += ""
                    strMiscLog += ""
                    strMiscLog += ""
                    strMiscLog += ""
                    strMiscLog += ""
                    strMiscLog += ""
                    strMiscLog += ""
                    strMiscLog += ""
                    strMiscLog += ""
                End If

                strMiscLog += ""
                strMiscLog += ""
                strMiscLog += ""
                strMiscLog += ""
                strMiscLog += ""
                strMiscLog += ""
                strMiscLog += ""
                strMiscLog += ""
                strMiscLog += ""
                strMiscLog += "</table>"

                ' The text handed over here is the finished table. Earlier failures skip this call
                ' and go straight to the handler.
                CO_HtmlToClipBoard(strMiscLog)

            Catch ex As Exception

                ' Reports the exception with the text built so far, which is Nothing if
                ' Clipboard.Clear threw, and then rethrows it unchanged.
                ExceptionHandling.HandleException(ex, strMiscLog)
                Throw

            End Try
        End Sub


    End Class
End Namespace
