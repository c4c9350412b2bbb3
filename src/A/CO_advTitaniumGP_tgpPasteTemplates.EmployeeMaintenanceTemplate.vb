' Builds an employee paste template and puts it on the Windows clipboard as an HTML table. One SQL
' query joins the employee master table to lookup tables, some of them in the database named by
' CO_TGPSystemDatabase. The reader's rows are turned into HTML and handed to CO_HtmlToClipBoard.
' The method first opens a connection through CO_sConnOpen and then uses the shared CO_sConn, so
' that open call must come before the connection is given to the command. The output is a set of
' caption notes, two banner rows, one row of field names, and then one row for each employee
' returned.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports A.CO_advTitaniumGP_TitaniumGP
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPasteTemplates
    
    
    ''' <summary>
    ''' Takes no arguments and returns nothing; the clipboard is its only result. Any exception,
    ''' whether from the query, the reader or the HTML build, closes the reader if it was opened and
    ''' then goes back to the caller.
    ''' </summary>
    Public Shared Sub CO_GetEmployeeMaintenanceTemplate()
        
        Dim bGetDescriptions As Boolean
        Dim cmd As SqlClient.SqlCommand
        Dim sHtml As String

        ' Declared outside the Try so the Catch can reach it; it stays Nothing if a failure
        ' happens before ExecuteReader runs.
        Dim rs As SqlClient.SqlDataReader

        Dim sSQLString As String
        Try
            cmd = New SqlClient.SqlCommand
            ' True only when CO_TemplatePopulateDescriptions equals 1; it is set again from
            ' CO_bTemplatesLoadCodeDescriptions once a first row has been read.
            bGetDescriptions = (CO_TemplatePopulateDescriptions = 1)
            ' a.* returns every employee master column, and the row loop reads those columns by
            ' name (EmplId, Empllast, Emplad11 and so on); the aliased lookup columns come after
            ' them.
            sSQLString = "SELECT a.*, "
            sSQLString = sSQLString & " a.DEPRTMNT As [Department Code],b.DEPRTDSC As [Department Description], "
            sSQLString = sSQLString & " c.EmplType As [Employee Type Code],d.EmplTpDs As [Employee Type Description], "
            sSQLString = sSQLString & " e.POSNCODE As [Position Code],f.POSNDSCR as [Position Description], "
            sSQLString = sSQLString & " g.MNGRCODE As [Manager Code],e.EMPLNAME AS [Manager Name], "
            sSQLString = sSQLString & " h.LOCATNUM AS [Location ID],i.LOCATNDSC as [Location Description] "
            ' Tables written as plain [dbo] names are found in the connection's current database.
            ' Tables prefixed with CO_TGPSystemDatabase come from that database, and its name is
            ' pasted straight into the SQL text.
            sSQLString = sSQLString & " FROM [dbo].[UPR00100] a "

            ' LEFT OUTER JOINs keep every employee even when a lookup has no matching row; the
            ' unmatched columns come back as DBNull. A join that matches several rows repeats the
            ' employee once for each match.
            sSQLString = sSQLString & " LEFT OUTER JOIN "
            sSQLString = sSQLString & CO_TGPSystemDatabase & ".[dbo].[UPR40100] b ON a.DEPRTMNT = b.DEPRTMNT "


            sSQLString = sSQLString & " LEFT OUTER JOIN "
            sSQLString = sSQLString & " [dbo].[UPR40300] c ON a.EmplType = c.EmplType "
            sSQLString = sSQLString & " LEFT OUTER JOIN "
            sSQLString = sSQLString & CO_TGPSystemDatabase & ".[dbo].[UPR40300] d ON c.EmplType = d.EmplType "
            sSQLString = sSQLString & " LEFT OUTER JOIN "
            sSQLString = sSQLString & " [dbo].[UPR00100] e ON a.MSTRNMBR = e.MSTRNMBR "
            sSQLString = sSQLString & " LEFT OUTER JOIN "
            sSQLString = sSQLString & " [dbo].[UPR40200] g ON e.POSNCODE = g.POSNCODE "
            sSQLString = sSQLString & " LEFT OUTER JOIN "
            sSQLString = sSQLString & " [dbo].[UPR00100] f ON a.MSTRNMBR = f.MSTRNMBR "
            sSQLString = sSQLString & " LEFT OUTER JOIN "
            sSQLString = sSQLString & CO_TGPSystemDatabase & ".[dbo].[CM00100] J ON a.PrimaryCurrencyID = j.Currncy "
            sSQLString = sSQLString & " LEFT OUTER JOIN "
            sSQLString = sSQLString & " [dbo].[UPR00103] h ON a.MSTRNMBR = h.MSTRNMBR "
            sSQLString = sSQLString & " LEFT OUTER JOIN "
            sSQLString = sSQLString & CO_TGPSystemDatabase & ".[dbo].[UPR40700] i ON h.LOCATNUM = i.Locatnum "
            sSQLString = sSQLString & " LEFT OUTER JOIN " & CO_TGPSystemDatabase & ".[dbo].[CM00200] Bank ON a.BNKCKBK1 = bank.CheckbookID "
            sSQLString = sSQLString & " LEFT OUTER JOIN " & CO_TGPSystemDatabase & ".[dbo].[SY06000] Countries ON a.COUNTRY = Countries.CountryKey "
            sSQLString = sSQLString & " LEFT OUTER JOIN " & CO_TGPSystemDatabase & ".[dbo].[DP40101] Deductions ON a.Emplid = Deductions.DedNbr "
            sSQLString = sSQLString & " LEFT OUTER JOIN " & CO_TGPSystemDatabase & ".[dbo].[PR40201] Earnings ON a.Emplid = Earnings.EarnsCde "
            sSQLString = sSQLString & " LEFT OUTER JOIN " & CO_TGPSystemDatabase & ".[dbo].[PR00201] Withholding ON a.Emplid = Withholding.WhCode "

            sSQLString = sSQLString & " LEFT OUTER JOIN " & CO_TGPSystemDatabase & ".[dbo].[PR00201] Withholding1 ON a.NTWRFCTA = Withholding1.WhCode "
            sSQLString = sSQLString & " LEFT OUTER JOIN " & CO_TGPSystemDatabase & ".[dbo].[PR40201] Earnings1 ON a.TMSHTPAY = Earnings1.EarnsCde "

            ' Rows come back ordered by master number and then address1, and the HTML rows keep
            ' that order.
            sSQLString = sSQLString & " ORDER BY a.Mstrnmbr, address1"

            ' Opens the connection chosen by CO_iConnTGP, which makes CO_sConn ready for the
            ' command.
            CO_sConnOpen(CO_iConnTGP)
            cmd.Connection = CO_sConn
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sSQLString

            rs = cmd.ExecuteReader

            ' The clipboard is cleared before the HTML is built, so a failure later on leaves it
            ' empty instead of holding an earlier copy.
            System.Windows.Forms.Clipboard.Clear()

            ' This first Read tells whether any row exists and also moves the reader onto that
            ' row; the loop handles this row first and reads the next one at the bottom. With zero
            ' rows, a table with only headers is still copied.
            Dim bRecord As Boolean = rs.Read
            If bRecord Then
                bGetDescriptions = CO_bTemplatesLoadCodeDescriptions = 1

            End If
            ''Set the header
            sHtml = "<Table border=" & Chr(34) & "1" & Chr(34) & ">" & vbNewLine

            sHtml = sHtml & "<font size=8><caption align=left><b>Titanium GP Template</b><br></caption></font>" & vbNewLine
            sHtml = sHtml & "<font size=2><caption align=left><em>Template Version " & System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString & "</em><br></caption></font>" & vbNewLine
            sHtml = sHtml & "<font size=2><caption align=left><em>Please do not modify the first row of the template with the field names to ensure that the paste is successful.</em><br></caption></font>" & vbNewLine
            sHtml = sHtml & "<font size=2><caption align=left><em>Please use the Dexterity record type as listed in the top 2 rows of the template.</em><br></caption></font>" & vbNewLine
            sHtml = sHtml & "<font size=2><caption align=left><em>Please note that the Employee Class ID field is read from the table EC0000E if you add additional options via SQL, the template may need to be updated.</em><br></caption></font>" & vbNewLine
            sHtml = sHtml & "<font size=2><caption align=left><em>Yellow shading signifies mandatory fields.</em><br></caption></font>" & vbNewLine



            ' Banner row of group headings; its spans add up to 1+1+10+15+12 = 39 columns.
            sHtml = sHtml & "<th colspan=1></th><th colspan=1></th><th colspan=10 align=left bgcolor='#0000FF'><font color=white>Master</font></th><th colspan=15  align=left bgcolor='#4682B4'><font color=white>Address</font></th><th colspan=12  align=left bgcolor='#FFFF00'><font color=black>Employment</font></th>" & vbNewLine
            sHtml = sHtml & "<tr>" & vbNewLine

            ' Record-type tokens for each group, using the same spans as the banner row above so
            ' each token sits over its group.
            sHtml = sHtml & "<th colspan=1>Crud</th><th colspan=1>Struct</th><th colspan=10 align=left bgcolor='#0000FF'><font color=white>DECL-MSTC</font></th><th colspan=15 align=left  bgcolor='#4682B4'><font color=white>DECL-ADDR</font></th><th colspan=12  align=left bgcolor='#FFFF00'><font color=black>DECL-EMPL</font></th>" & vbNewLine

            sHtml = sHtml & "</tr>" & vbNewLine

            ' The field-name row. Its cells match the banner spans: two leading columns, 10 master
            ' fields from Emp_ID to User1_DC, 15 address fields from Address1 to DedNbr, and 12
            ' employment fields from Date_Employed to EmploymentType, 39 in all.
            sHtml = sHtml & "<th colspan=1>CRUD_Flg</th><th colspan=1>Structure</th>"
            sHtml = sHtml & "<th colspan=1>Emp_ID</th>"
            sHtml = sHtml & "<th colspan=1>Title</th>"
            sHtml = sHtml & "<th colspan=1>Last_Name</th>"
            sHtml = sHtml & "<th colspan=1>First_Name</th>"
            sHtml = sHtml & "<th colspan=1>Middle_Name</th>"
            sHtml = sHtml & "<th colspan=1>Payroll_ID</th>"
            sHtml = sHtml & "<th colspan=1>Default_Employee</th>"
            sHtml = sHtml & "<th colspan=1>Reference</th>"
            sHtml = sHtml & "<th colspan=1>Primary_Work_Currency</th>"
            sHtml = sHtml & "<th colspan=1>User1_DC</th>"
            sHtml = sHtml & "<th colspan=1>Address1</th>"
            sHtml = sHtml & "<th colspan=1>address2</th>"
            sHtml = sHtml & "<th colspan=1>city</th>"
            sHtml = sHtml & "<th colspan=1>State</th>"
            sHtml = sHtml & "<th colspan=1>Zip_Code</th>"
            sHtml = sHtml & "<th colspan=1>Country</th>"
            sHtml = sHtml & "<th colspan=1>Phone</th>"
            sHtml = sHtml & "<th colspan=1>Phone2</th>"
            sHtml = sHtml & "<th colspan=1>Phone3</th>"
            sHtml = sHtml & "<th colspan=1>Fax</th>"
            sHtml = sHtml & "<th colspan=1>TMSHTPAY_Used_in_TS</th>"
            sHtml = sHtml & "<th colspan=1>Earnings_Code __ EC07020</th>"
            sHtml = sHtml & "<th colspan=1>WhCode</th>"
            sHtml = sHtml & "<th colspan=1>NTWRFCTA_Netwrk_</th>"
            sHtml = sHtml & "<th colspan=1>DedNbr</th>"
            sHtml = sHtml & "<th colspan=1>Date_Employed</th>"
            sHtml = sHtml & "<th colspan=1>Date_Terminated</th>"

            sHtml = sHtml & "<th colspan=1>PRCLTEPD</th>"
            sHtml = sHtml & "<th colspan=1>PRXPRDED</th>"
            sHtml = sHtml & "<th colspan=1>OTERNTBL</th>"
            sHtml = sHtml & "<th colspan=1>EmplCls_ID</th>"
            sHtml = sHtml & "<th colspan=1>Imported_Settings</th>"
            sHtml = sHtml & "<th colspan=1>Inactive</th>"


            sHtml = sHtml & "<th colspan=1>Calculate_CRA</th>"
            sHtml = sHtml & "<th colspan=1>Use_Sick_Dates</th>"
            sHtml = sHtml & "<th colspan=1>Employee_TYPE</th>"
            sHtml = sHtml & "<th colspan=1>EmploymentType</th>"


            sHtml = sHtml & "</tr>" & vbNewLine

            ''''Loop through records
            While bRecord
                ' Each pass adds one complete table row for the reader's current record.
                sHtml = sHtml & "<tr>"

                ' Every row starts with the CRUD flag "New" and the structure name UPR00100,
                ' filling the two leading columns.
                sHtml = sHtml & "<td>" & "New" & "</td>"

                sHtml = sHtml & "<td>" & "UPR00100" & "</td>"

                ' Trim removes padding from fixed-width char columns so it doesn't show up in the
                ' cell; a DBNull value becomes an empty string through ToString.
                sHtml = sHtml & "<td>" & rs("EmplId").ToString.Trim & "</td>"
                ' Cells written as "" are placeholders, left empty in every row so the cells after
                ' them still land in order.
                sHtml = sHtml & "<td>" & "" & "</td>"
                sHtml = sHtml & "<td>" & CO_HTMLEscape(rs("Empllast").ToString.Trim) & "</td>"
                sHtml = sHtml & "<td>" & CO_HTMLEscape(rs("Emplfname").ToString.Trim) & "</td>"
                sHtml = sHtml & "<td>" & CO_HTMLEscape(rs("Emplmname").ToString.Trim) & "</td>"

                sHtml = sHtml & "<td>" & "" & "</td>"
                sHtml = sHtml & "<td>" & "" & "</td>"

                'reference 
                sHtml = sHtml & "<td>" & CO_HTMLEscape(rs("Emplrefe").ToString.Trim) & "</td>"
                ' Fixed text, not read from the database: every employee gets TRUE here and then
                ' FALSE in the next cell.
                sHtml = sHtml & "<td>" & "TRUE" & "</td>"

                sHtml = sHtml & "<td>" & "FALSE" & "</td>"

                'Address 1 - Address 2 - City - State - Zip Code - Country - Phone - Phone 2 - Phone 3 - Fax 

                sHtml = sHtml & "<td colspan=1>" & CO_HTMLEscape(rs("Emplad11").ToString.Trim) & "</td>"
                sHtml = sHtml & "<td colspan=1>" & CO_HTMLEscape(rs("Emplad12").ToString.Trim) & "</td>"
                sHtml = sHtml & "<td colspan=1>" & CO_HTMLEscape(rs("Emplcity").ToString.Trim) & "</td>"
                sHtml = sHtml & "<td colspan=1>" & CO_HTMLEscape(rs("EMPLST").ToString.Trim) & "</td>"
                sHtml = sHtml & "<td colspan=1>" & CO_HTMLEscape(rs("EMPZIPCD").ToString.Trim) & "</td>"
                sHtml = sHtml & "<td colspan=1>" & "" & "</td>"
                sHtml = sHtml & "<td colspan=1>" & CO_HTMLEscape(rs("EMPHNMBR").ToString.Trim) & "</td>"
                sHtml = sHtml & "<td colspan=1>" & CO_HTMLEscape(rs("EMPMBLPHN").ToString.Trim) & "</td>"
                sHtml = sHtml & "<td colspan=1>" & CO_HTMLEscape(rs("EMPPGRNM").ToString.Trim) & "</td>"
                sHtml = sHtml & "<td colspan=1>" & CO_HTMLEscape(rs("EMPFAXNM").ToString.Trim) & "</td>"


                sHtml = sHtml & "<td colspan=1>" & "" & "</td>"
                sHtml = sHtml & "<td colspan=1>" & "" & "</td>"
                ' These cells come from SUTATXBL and NTWRFCTA in the master row, not from the
                ' joined Withholding or Earnings tables.
                sHtml = sHtml & "<td colspan=1>" & CO_HTMLEscape(rs("SUTATXBL").ToString.Trim) & "</td>"
                sHtml = sHtml & "<td colspan=1>" & CO_HTMLEscape(rs("NTWRFCTA").ToString.Trim) & "</td>"
                sHtml = sHtml & "<td colspan=1>" & "" & "</td>"

                ' Each value is written in whatever text form ToString gives for its column type;
                ' a DBNull gives an empty cell.
                sHtml = sHtml & "<td colspan=1>" & CO_HTMLEscape(rs("Actvdate").ToString.Trim) & "</td>"
                sHtml = sHtml & "<td colspan=1>" & CO_HTMLEscape(rs("TERMINATIONDATE").ToString.Trim) & "</td>"


                sHtml = sHtml & "<td colspan=1>" & CO_HTMLEscape(rs("PRCLTEPD").ToString.Trim) & "</td>"

                sHtml = sHtml & "<td colspan=1>" & CO_HTMLEscape(rs("PRXPRDED").ToString.Trim) & "</td>"
                sHtml = sHtml & "<td colspan=1>" & CO_HTMLEscape(rs("OTERNTBL").ToString.Trim) & "</td>"

                ' LASTSALDTE is followed by two fixed FALSE cells, which close the row.
                sHtml = sHtml & "<td colspan=1>" & CO_HTMLEscape(rs("LASTSALDTE").ToString.Trim) & "</td>"
                sHtml = sHtml & "<td colspan=1>" & "FALSE" & "</td>"

                sHtml = sHtml & "<td colspan=1>" & "FALSE" & "</td>"

                sHtml = sHtml & "</tr>" & vbNewLine

                ' Moves to the next record; this returns False after the last row, which ends the
                ' loop.
                bRecord = rs.Read
            End While


            ' The reader is closed as soon as all rows are read, before the markup is finished and
            ' copied.
            rs.Close()
            cmd = Nothing

            ' Closes the table that the header section opened; the markup is complete only after
            ' this line.
            sHtml = sHtml & "</Table>" & vbNewLine

            ' CO_HtmlToClipBoard gets the whole markup in one string, and what it writes fills the
            ' clipboard that was cleared earlier.
            CO_HtmlToClipBoard(sHtml)
        Catch
            ' The check skips Close when the failure came before the reader existed. Throw with no
            ' argument rethrows the same exception with its stack trace intact.
            If rs IsNot Nothing Then rs.Close()
            Throw
        End Try

    End Sub


End Class
End Namespace
