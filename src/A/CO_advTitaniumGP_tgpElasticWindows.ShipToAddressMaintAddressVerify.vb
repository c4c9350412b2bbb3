' Looks up address suggestions for the address typed into CO_tnVendAddrWindow and shows them in a
' grid on CO_fExtVendAddr. The six address fields are joined into one search string and sent to an
' address-check web service, whose URL and login come from per-user configuration lookups. The
' grid is then cleared and rebuilt with a single column. Each returned entity becomes one row,
' with a short formatted address as its value, the service's full detail as a tooltip and a
' labelled address block in its Tag. Any exception is caught and reported through CO_advMessage.
Imports System.Data.SqlClient
Imports advTitaniumGP.VelveTia.Dexterity.Constant
Imports advTitaniumGP.ModalDialogFormController
Imports CO.DexBase
Imports Microsoft.Dexterity.Applications.Dynamics

Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows
    ''' <summary>
    ''' Has the standard event-handler signature, but sender and e are never read, so it works the
    ''' same whichever control raises it.
    ''' </summary>
    Public Shared Sub CO_btnAddressVerify_SOPShipTpAddressMaint(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Holds a progress marker that is appended to any error message. It stays empty until the
        ' grid step, so failures while building the search string or the service container are
        ' reported with an empty suffix.
        Dim strTest As String
        Try
            strTest = ""
            Dim SearchString As String

            ' The fields are joined with empty strings, so no separator is added. For example,
            ' Address1 "12 Main St" and City "Springfield" become "12 Main StSpringfield".
            SearchString = CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.Address1.Value.ToString().Trim() & "" & _
                           CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.Address2.Value.ToString().Trim() & "" & _
                           CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.City.Value.ToString().Trim() & "" & _
                           CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.State.Value.ToString().Trim() & "" & _
                           CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.ZipCode.Value.ToString().Trim() & "" & _
                           CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.Country.Value.ToString().Trim()
            ' Both trailing Boolean arguments are the expression (1 > 0), which is always True.
            ' The URL is read under the "MAD" group for the current user id.
            Dim container = New Global.daltaDex.MelissaData.AddressCheckContainer(New Uri(CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("URL", "MAD", Globals.UserId.Value.ToString, _
                                                                                                                                               "", (1 > 0), (1 > 0))))
            ' The login id and password are read from the same "MAD" group and user as the URL, so
            ' all three must be configured together.
            container.Credentials = New System.Net.NetworkCredential(CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("LoginId", "MAD", Globals.UserId.Value.ToString(), _
                                                       "", (1 > 0), (1 > 0)), _
                                                     CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("LoginPassword", "MAD", Globals.UserId.Value.ToString(), _
                                                       "", (1 > 0), (1 > 0)).ToString())


            ' Everything after this marker, including the service call, is reported with this text
            ' if it throws.
            strTest = "Start the clear of the grid"
            Dim styleDefault As New DataGridViewCellStyle
            ' Walks the named child controls down to the grid. ControlCollection's string indexer
            ' returns Nothing for a missing name, so a renamed container makes the next .Controls
            ' call throw, and the Catch reports it. The four nested DirectCasts all target the
            ' same type.
            Dim FS_Suggest_Grid_Linked = DirectCast(DirectCast(DirectCast(DirectCast(CO_advTitaniumGP_TitaniumGP.CO_fExtVendAddr.Controls("FR_DEXOBJ_TITLEAREA").Controls("FR_DEXOBJ_ROOMGROUP").Controls("FR_DEXOBJ_EDITGROUP").Controls("FS_Suggest_Grid"), daltaDex.advDataGridView), daltaDex.advDataGridView), daltaDex.advDataGridView), daltaDex.advDataGridView)
            ' Rows are cleared before columns, so every click starts from an empty grid and old
            ' suggestions never remain.
            FS_Suggest_Grid_Linked.Rows.Clear()
            FS_Suggest_Grid_Linked.Columns.Clear()
            Dim col1Index = FS_Suggest_Grid_Linked.Columns.Add("Line1", "Addresses")
            ' Makes the only column 17 pixels narrower than the grid itself.
            FS_Suggest_Grid_Linked.Columns(col1Index).Width = FS_Suggest_Grid_Linked.Width - 17
            ' Only the template is set to 65. Rows built by hand below set their own height of 70.
            FS_Suggest_Grid_Linked.RowTemplate.Height = 65
            styleDefault.BackColor = Color.FromArgb(216, 234, 255)
            FS_Suggest_Grid_Linked.AlternatingRowsDefaultCellStyle = styleDefault
            FS_Suggest_Grid_Linked.Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular)
            FS_Suggest_Grid_Linked.RowHeadersVisible = False
            FS_Suggest_Grid_Linked.DefaultCellStyle.WrapMode = DataGridViewTriState.True

            Dim ListCollection As IQueryable(Of Global.daltaDex.MelissaData.AddressCheckEntity)
            Dim thisAddress = container.SuggestAddresses(SearchString, 10, 1)
            ' Selects every returned entity unchanged, without any filter or ordering.
            ListCollection = From p In thisAddress Select p

            For Each person In ListCollection
                Dim newrow As DataGridViewRow = New DataGridViewRow()
                ' CreateCells makes one cell per grid column. There is exactly one column here, so
                ' Cells(0) is the only cell.
                newrow.CreateCells(FS_Suggest_Grid_Linked)
                Dim Line1 As String
                ' Produces three lines: the address line, then city and state, then ZIP, Plus4 and
                ' country. The IIf yields "" in both branches, so parts are joined without spaces.
                ' For example, City "Austin" and State "TX" give "AustinTX".
                Line1 = (person.AddressLine & "").Trim() & vbCrLf & _
                                            (person.City & "").Trim() & "" & _
                                            (person.State & "").Trim() & vbCrLf & _
                                            (person.ZipCode & "").Trim() & _
                                            IIf((person.Plus4 & "").Trim = "", "", "") & _
                                            (person.Plus4 & "").Trim() & "" & _
                                            (person.Country & "").Trim()
                newrow.Cells(0).Value = Line1
                ' Mixes & and +. On string operands both concatenate, and & also turns Nothing
                ' into "".
                Dim ToolTipComponents As String = _
                          CStr(person.CompanyName & vbCrLf & _
                          "Confidence Level " & _
                           person.Confidence.ToString() & vbCrLf & _
                          "Address Key " & _
                           person.AddressKey + vbCrLf & "" & "" & _
                           person.AddressLine + vbCrLf & vbCrLf & _
                           "Address 2 : " & person.AddressLine2 & vbCrLf & _
                           "Line Type : " & person.AddressTypeCode & vbCrLf & _
                           "Type Description : " & person.AddressTypeDescription & vbCrLf & _
                           "Carrier Route : " & person.CarrierRoute & vbCrLf & _
                           "Core Based Service : " & person.CBSACode & vbCrLf & _
                           "CB Division Code: " & person.CBSADivisionCode & _
                            "CB Division Level: " & person.CBSADivisionLevel + vbCrLf & _
                             "CB Division Title : " & person.CBSADivisionTitle & _
                            "CBS Level : " & person.CBSALevel + vbCrLf & _
                             "Census Block : " & person.CensusBlock + vbCrLf & _
                             "Census Tract : " & person.CensusTract & vbCrLf & _
                             "City : " & person.City & vbCrLf & vbCrLf & _
                             "Congressional District : " & person.CongressionalDistrict & vbCrLf & _
                             "Country : " & person.Country & vbCrLf & _
                             "County Fips : " & person.CountyFips & vbCrLf & _
                             "County Name : " & person.CountyName & vbCrLf & _
                             "DeliveryPointCheckDigit : " & person.DeliveryPointCheckDigit & vbCrLf & _
                             "DeliveryPointCode : " & person.DeliveryPointCode + vbCrLf & _
                             "Latitude : " & person.Latitude & vbCrLf & _
                             "Longitute : " & person.Longitude + vbCrLf & _
                             "PlaceCode : " & person.PlaceCode & vbCrLf & _
                             "PlaceName : " & person.PlaceName & vbCrLf & _
                             "Plus4 : " & person.Plus4 & vbCrLf & _
                             "PrivateMailbox : " & person.PrivateMailbox & vbCrLf & _
                             "Results : " & person.Results + vbCrLf & _
                             "State : " & person.State + vbCrLf & _
                             "Suite : " & person.Suite & vbCrLf & _
                             "TimeZoneCode : " & person.TimeZoneCode & vbCrLf & _
                             "TimeZoneName : " & person.TimeZoneName + vbCrLf & _
                             "Unrecognized : " & person.Unrecognized + vbCrLf & _
                             "Urbanization : " & person.Urbanization + vbCrLf & _
                             "ZipCode : " & person.ZipCode)
                ' Only the tooltip as a whole is trimmed, so inner values keep any padding the
                ' service returns.
                newrow.Cells(0).ToolTipText = ToolTipComponents.Trim()
                ' Stores a labelled, line-per-field copy of the address for later use. Plus4 is
                ' the only value not trimmed.
                newrow.Cells(0).Tag = "Address Line : " & (person.AddressLine & "").Trim & vbCrLf & _
                                      "Address Line 2 : " & (person.AddressLine2 & "").Trim & vbCrLf & _
                                      "City : " & (person.City & "").Trim & vbCrLf & _
                                      "State : " & (person.State & "").Trim & vbCrLf & _
                                      "ZipCode : " & (person.ZipCode & "").Trim & vbCrLf & _
                                      "Plus4 : " & person.Plus4 & vbCrLf & _
                                      "Country " & (person.Country & "").Trim & vbCrLf
                ' The cell is read-only, so suggestions can be selected but not edited in the
                ' grid.
                newrow.Cells(0).ReadOnly = True
                newrow.Height = 70
                Dim theIndex = FS_Suggest_Grid_Linked.Rows.Add(newrow)
                ' This only releases the local variable, because the grid now holds the row.
                newrow = Nothing
            Next
        Catch ex As Exception
            ' The method name, the exception text and the last marker are combined, so the message
            ' shows which stage failed.
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("CO_btnAddressVerify_SOPShipTpAddressMaint: " & ex.Message & " - " & strTest)
        End Try

    End Sub

End Class
End Namespace
