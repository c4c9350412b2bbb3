' Fills the license form's company grid from SQL queries and sends a purchase request to a remote
' web service. LoadCompanies reads an account number into DictionaryAddIn.SelectedAccountNumber,
' falling back to the site name if that read fails. It then lists companies into dgvCompanies and
' asks ExecuteDayClose about each one to set its status, its checkbox and IsInitialized.
' SubmitPurchase later sends that same account number, with the billing text boxes, as one
' encrypted string. Both methods report failures through DictionaryAddIn.ShowMessage instead of
' rethrowing.
Namespace App
Partial Class LicenseForm
	Inherits System.Windows.Forms.Form

	Private Sub LoadCompanies()
		Try
			DictionaryAddIn.WriteTrace(StringTable.ReadString(4122319), StringTable.ReadString(3996778), StringTable.ReadString(109851))
			' Both queries below use DictionaryAddIn.Connection, so the connection has to be
			' ensured before either command is built.
			DictionaryAddIn.EnsureConnected(False)
			Dim compSQL As New SqlClient.SqlCommand
			Dim dr As SqlClient.SqlDataReader
			Dim sqlG As String
			chkSelectAll.Checked = True
			Try

				' The server name is joined into the SQL text, so the query runs against whatever
				' DictionaryAddIn.ServerName2 holds.
				sqlG = StringTable.ReadString(4122352) & DictionaryAddIn.ServerName2 & StringTable.ReadString(4122397)
				compSQL.Connection = DictionaryAddIn.Connection
				compSQL.CommandText = sqlG
				dr = compSQL.ExecuteReader
				' Only the first row is read. If there is none, SelectedAccountNumber keeps its
				' previous value.
				If dr.Read Then
					' HasColumn decides which of two column names to read, so the query may return
					' either one.
					If DictionaryAddIn.HasColumn(dr, StringTable.ReadString(89583)) = True Then
						DictionaryAddIn.SelectedAccountNumber = dr.Item(StringTable.ReadString(89583)).ToString
					Else
						DictionaryAddIn.SelectedAccountNumber = dr.Item(StringTable.ReadString(89618)).ToString
					End If
				End If
				' The reader is closed before the second ExecuteReader on the same connection,
				' which by default allows one open reader at a time.
				dr.Close()
				compSQL.Dispose()
				DictionaryAddIn.WriteTrace(StringTable.ReadString(4122319), StringTable.ReadString(4122424) & DictionaryAddIn.SelectedAccountNumber.ToString, StringTable.ReadString(109851))
			Catch ex As Exception
				DictionaryAddIn.WriteTrace(StringTable.ReadString(4122319), StringTable.ReadString(4122459) & ex.Message, StringTable.ReadString(109851))
				' The site name replaces the account number only when no account number was
				' already set.
				If DictionaryAddIn.SelectedAccountNumber.Trim = "" Then
					DictionaryAddIn.SelectedAccountNumber = Microsoft.Dexterity.Applications.Dynamics.Globals.SiteName.Value.Trim
				End If
			End Try
			txtAccountNumber.Text = DictionaryAddIn.SelectedAccountNumber
			compSQL = New SqlClient.SqlCommand
			txtSiteName.Text = Microsoft.Dexterity.Applications.Dynamics.Globals.SiteName.Value.Replace(StringTable.ReadString(96206), "").Trim
			compSQL.Connection = DictionaryAddIn.Connection
			compSQL.CommandType = CommandType.Text
			compSQL.CommandText = StringTable.ReadString(4122472) & DictionaryAddIn.ServerName2 & StringTable.ReadString(4122674)
			' This gives the company query 60 seconds, where a SqlCommand waits 30 by default.
			compSQL.CommandTimeout = 60
			dr = compSQL.ExecuteReader
			Dim counter As Integer = 0
			dgvCompanies.Rows.Clear()
			Do While dr.Read
				' Rows.Add returns the index of the new row, so counter holds a row index, not a
				' running count.
				counter = dgvCompanies.Rows.Add()
				' The grid columns are 0 for the checkbox, 1 for the company key passed to
				' ExecuteDayClose, 2 for the name and 3 for the status text.
				dgvCompanies.Rows(counter).Cells(0).Value = True
				dgvCompanies.Rows(counter).Cells(1).Value = dr(StringTable.ReadString(786901)).ToString.Trim
				dgvCompanies.Rows(counter).Cells(2).Value = dr(StringTable.ReadString(2610510)).ToString.Trim
				DictionaryAddIn.WriteTrace(StringTable.ReadString(4122319), StringTable.ReadString(4122699) & dr.Item(StringTable.ReadString(786901)), StringTable.ReadString(109851))
			Loop

			dr.Close()
			' IsInitialized starts True, and any company for which ExecuteDayClose returns False
			' clears it. The green flag therefore appears only when every row passes, including
			' when the grid is empty.
			IsInitialized = True
			For Each gCrow As Object In dgvCompanies.Rows
				If DictionaryAddIn.ExecuteDayClose(CStr(gCrow.Cells(1).Value)) Then
					DictionaryAddIn.WriteTrace(StringTable.ReadString(4122319), StringTable.ReadString(4122730) & gCrow.Cells(1).Value, StringTable.ReadString(109851))
					gCrow.Cells(3).Value = StringTable.ReadString(3800522)
					' The checkbox cell is set through late binding. Companies that pass are
					' unchecked, and those that fail stay checked.
					CallByName(gCrow.Cells(0), StringTable.ReadString(111830), CallType.Let, False)
				Else

					DictionaryAddIn.WriteTrace(StringTable.ReadString(4122319), StringTable.ReadString(4122777) & gCrow.Cells(1).Value, StringTable.ReadString(109851))
					gCrow.Cells(3).Value = ""
					IsInitialized = False
					CallByName(gCrow.Cells(0), StringTable.ReadString(111830), CallType.Let, True)

				End If
			Next

			If IsInitialized Then
				btn_t_Install.Image = ImageResources.tab_flag_green
			End If

		Catch ex As Exception
			' A failure in either query or in the grid loop ends up in this single message.
			DictionaryAddIn.ShowMessage(StringTable.ReadString(4122826) & ex.Message, StringTable.ReadString(4122889), 0, 0, "", Nothing, StringTable.ReadString(12546))
		End Try
	End Sub

	Private Sub SubmitPurchase()
		Dim purchSQL As New SqlClient.SqlCommand
		Dim strMsg As String = ""
		Dim purchLink As String = StringTable.ReadString(4122952)
		Try
			DictionaryAddIn.EnsureConnected(False)
			purchSQL.Connection = DictionaryAddIn.Connection
			' The subscription check comes before the field checks, so an unsubscribed user never
			' sees the missing-field message.
			If Not IsSubscribed Then
				DictionaryAddIn.ShowMessage(StringTable.ReadString(4123061), StringTable.ReadString(4120217), 0, 0, "", Nothing, StringTable.ReadString(12546))
				Exit Sub
			End If
			' Or rather than OrElse evaluates every test, which is harmless here. Company, country
			' and phone may be left blank.
			If txt_Bill_FirstName.Text.Trim = "" Or txt_Bill_LastName.Text.Trim = "" Or txt_Bill_Address1.Text.Trim = "" Or
		txt_Bill_City.Text.Trim = "" Or txt_Bill_State.Text.Trim = "" Or txt_Bill_Postal.Text.Trim = "" Or txt_Bill_Email.Text.Trim = "" Then
				DictionaryAddIn.ShowMessage(StringTable.ReadString(4123188), StringTable.ReadString(4120217), 0, 0, "", Nothing, StringTable.ReadString(12546))
				Exit Sub
			End If
			Dim thebasicHttpBinding As New ServiceModel.BasicHttpBinding
			thebasicHttpBinding.Name = StringTable.ReadString(4123261)
			thebasicHttpBinding.AllowCookies = True
			' Each size and quota limit is 400,000,000 bytes, about 400 MB, so large replies are
			' not refused by the binding.
			thebasicHttpBinding.MaxReceivedMessageSize = 400000000
			thebasicHttpBinding.MaxBufferSize = 400000000
			thebasicHttpBinding.MaxBufferPoolSize = 400000000
			' Transport security mode needs the address from purchLink to be an https endpoint.
			thebasicHttpBinding.Security.Mode = ServiceModel.BasicHttpSecurityMode.Transport
			thebasicHttpBinding.ReaderQuotas.MaxDepth = 400000000
			thebasicHttpBinding.ReaderQuotas.MaxArrayLength = 400000000
			thebasicHttpBinding.ReaderQuotas.MaxStringContentLength = 400000000
			Dim theEndPointAddress As ServiceModel.EndpointAddress = daltaDex.VendorServiceAddress.For(purchLink, thebasicHttpBinding)
			Dim gpPurch As New ProductServiceClient(thebasicHttpBinding, theEndPointAddress)

			Dim gpcomp As String = ""

			' The fields are joined in a fixed order, each placed between its own pair of stored
			' markers. The service receives them as this single string.
			gpcomp = StringTable.ReadString(4123286)
			gpcomp = gpcomp & StringTable.ReadString(4123337) & DictionaryAddIn.SelectedAccountNumber & StringTable.ReadString(4123354)
			gpcomp = gpcomp & StringTable.ReadString(4123373) & Microsoft.Dexterity.Applications.Dynamics.Globals.SiteName.Value.ToString.Replace(StringTable.ReadString(96206), "").Trim & StringTable.ReadString(4123394)
			gpcomp = gpcomp & StringTable.ReadString(4123417) & txt_Bill_Company.Text & StringTable.ReadString(4123444)
			gpcomp = gpcomp & StringTable.ReadString(4123473) & txt_Bill_Address1.Text & StringTable.ReadString(4123494)
			gpcomp = gpcomp & StringTable.ReadString(4123517) & StringTable.ReadString(4123538)
			gpcomp = gpcomp & StringTable.ReadString(4123561) & txt_Bill_City.Text & StringTable.ReadString(4123574)
			gpcomp = gpcomp & StringTable.ReadString(4123589) & txt_Bill_State.Text & StringTable.ReadString(4123604)
			gpcomp = gpcomp & StringTable.ReadString(4123621) & txt_Bill_Postal.Text & StringTable.ReadString(4123632)
			gpcomp = gpcomp & StringTable.ReadString(4123645) & txt_Bill_Country.Text & StringTable.ReadString(4123664)
			gpcomp = gpcomp & StringTable.ReadString(4123685) & txt_Bill_Phone.Text & StringTable.ReadString(4123700)
			gpcomp = gpcomp & StringTable.ReadString(4123717) & txt_Bill_FirstName.Text & StringTable.ReadString(4123740)
			gpcomp = gpcomp & StringTable.ReadString(4123765) & txt_Bill_LastName.Text & StringTable.ReadString(4123786)
			gpcomp = gpcomp & StringTable.ReadString(845795) & txt_Bill_Email.Text & StringTable.ReadString(4123809)
			gpcomp = gpcomp & StringTable.ReadString(4123826) & DictionaryAddIn.CurrentUser.ToString & StringTable.ReadString(4123861)
			gpcomp = gpcomp & StringTable.ReadString(845978) & LookupHandlers.ReadScalar() & StringTable.ReadString(4123898)
			gpcomp = gpcomp & StringTable.ReadString(4123923) & txtGPPartner.Text & StringTable.ReadString(4123946)
			gpcomp = gpcomp & StringTable.ReadString(4123971)

			' The whole payload is encrypted to Base64 before sending, and the two extra string
			' arguments go with it unchanged.
			strMsg = gpPurch.umPurchase_Central(StringTable.ReadString(846648), EncryptToBase64(gpcomp.ToString), StringTable.ReadString(885873))
			' A reply of six characters or fewer gives no feedback. For a longer reply, its first
			' six characters are compared with a stored prefix. For example, a ten-character reply
			' that starts with that prefix shows the red message box, while any other reply is
			' saved through ExecuteWrite and shown in lbl_PurchaseMessage.
			If strMsg.Length > 6 Then
				If strMsg.ToString.Substring(0, 6) <> StringTable.ReadString(3750872) Then
					LookupHandlers.ExecuteWrite(StringTable.ReadString(4124024), StringTable.ReadString(96553), "", strMsg.ToString, False)
					lbl_PurchaseMessage.Text = StringTable.ReadString(4124069) & strMsg
				Else
					DictionaryAddIn.ShowMessage(StringTable.ReadString(4124082) & strMsg.ToString, StringTable.ReadString(4124149), 0, 0, "", Color.Red, StringTable.ReadString(12546))
				End If
			End If
		Catch ex As Exception
			' Failures while building the binding, calling the service or saving the reply all end
			' up in this message.
			DictionaryAddIn.ShowMessage(StringTable.ReadString(4124234) & ex.Message, StringTable.ReadString(4124325), 0, 0, "", Nothing, StringTable.ReadString(12546))
		End Try
	End Sub
End Class
End Namespace
