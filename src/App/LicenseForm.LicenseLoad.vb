' Fetches the latest license from a remote service over an HTTPS basic binding, decrypts it and
' loads it as XML, then reads a version number from each matching node. For install type 0 without
' an active subscription, it checks whether any listed module code is in the module string but
' missing from the quota field, and if so tries to save the document. A shared flag records a
' successful save: when it is set, DictionaryAddIn's flag bits are copied onto the form's
' checkboxes, otherwise a message is shown and the method stops. Errors while fetching and parsing
' are swallowed so the later checks still run, while setup errors reach the outer handler, which
' shows the exception text.
Imports System.Xml

Namespace App

Partial Class LicenseForm
    Inherits System.Windows.Forms.Form

    Private Sub LoadLicense()

        Dim myURL As String = StringTable.ReadString(846428)

        Dim xmlDOC As String = ""
        Dim myVersionNumber As String = ""
        Dim licensedLegacy As String = ""
        Dim tmpXML As New XmlDocument
        ' Starts False and is only ever set True inside the loop, so one successful node is enough
        ' for the whole run; it gates both the checkbox update and the final success message.
        Dim bolIsTresholded As Boolean = False
        Dim myModulos As String = ""
        Dim myModulosCotas As String = ""
        Dim myModulosTarget As String

        Try

            ' Transport mode requires the endpoint to use HTTPS, and the 400000000 limits on
            ' message size, buffers and reader quotas keep a large license reply from failing on
            ' the default quotas.
            Dim myBinding As New System.ServiceModel.BasicHttpBinding

            myBinding.Name = StringTable.ReadString(846576)
            myBinding.AllowCookies = True
            myBinding.MaxReceivedMessageSize = 400000000
            myBinding.MaxBufferSize = 400000000
            myBinding.MaxBufferPoolSize = 400000000
            myBinding.Security.Mode = System.ServiceModel.BasicHttpSecurityMode.Transport
            myBinding.ReaderQuotas.MaxDepth = 400000000
            myBinding.ReaderQuotas.MaxArrayLength = 400000000
            myBinding.ReaderQuotas.MaxStringContentLength = 400000000

            Dim myEndPointAddress As System.ServiceModel.EndpointAddress = daltaDex.VendorServiceAddress.For(myURL, myBinding)
            Dim client As New LicenseClient(myBinding, myEndPointAddress)


            Try
                ' The value read from the registry is sent as the second argument of the license
                ' request.
                licensedLegacy = CStr(LookupHandlers.GetRegistryValue(StringTable.ReadString(846615), "", ""))
                xmlDOC = client.GetLatestLicense(StringTable.ReadString(846648), licensedLegacy, "")
                xmlDOC = LookupHandlers.DecryptText(xmlDOC)
                ' The length test guards Substring(0, 4), which would throw on a reply of three or
                ' fewer characters. Equality with the four-character slice only holds for a
                ' four-character table string, so a 10-character reply starting with it keeps its
                ' last 6 characters.
                If xmlDOC.Length > 3 Then
                    If xmlDOC.Substring(0, 4) = StringTable.ReadString(846657) Then
                        xmlDOC = xmlDOC.Substring(4)
                    End If
                End If

                ' LoadXml throws on empty or malformed text; the inner Catch swallows that, so
                ' control jumps to the check after the inner block with xmlDOC still holding the
                ' decrypted reply.
                tmpXML.LoadXml(xmlDOC)

                ' Each node's property is read late-bound through CallByName, so the last node
                ' processed leaves its value in License.VersionNumber and myVersionNumber. If no
                ' node matches, the flag stays False and the failure message below is shown.
                For Each node2 As Object In tmpXML.SelectNodes(StringTable.ReadString(846666))
                    myVersionNumber = CStr(CallByName(node2, StringTable.ReadString(846695), CallType.Get))

                    License.VersionNumber = myVersionNumber
                    myModulosTarget = StringTable.ReadString(95361)
                    myModulos = LookupHandlers.ReadScalar() & StringTable.ReadString(96495)

                    ' The marker must appear after the first character of the license text; when
                    ' it does not, myModulosCotas keeps its previous value, which is empty on the
                    ' first pass.
                    If License.LicenseText.IndexOf(StringTable.ReadString(96206)) > 0 Then
                        myModulosCotas = License.GetField(StringTable.ReadString(96220), StringTable.ReadString(96206))
                        Dim registeredValue As String = License.GetField(StringTable.ReadString(96187), StringTable.ReadString(96206))
                        myModulosTarget = License.GetField(StringTable.ReadString(96239), StringTable.ReadString(96206))
                        Dim editionValue As String = License.GetField(StringTable.ReadString(96268), StringTable.ReadString(96206))
                        If IsNumeric(License.GetField(StringTable.ReadString(96291), StringTable.ReadString(96206))) Then
                            Dim seatCount As Integer = CInt(License.GetField(StringTable.ReadString(96291), StringTable.ReadString(96206)))
                        End If
                        ' The fallback target is used only when the edition field matches and no
                        ' target was read from the license text.
                        If editionValue = StringTable.ReadString(96302) And myModulosTarget = "" Then
                            myModulosTarget = StringTable.ReadString(96321)
                        End If
                    End If

                    ' Only InstallType 0 is handled, so other values leave the flag unchanged for
                    ' this node, and an active subscription also skips the module check.
                    Select Case License.InstallType
                        Case 0
                            If LookupHandlers.IsSubscriptionActive(License) Then

                            Else
                                ' Not binds tighter than And, and And tighter than Or, so each
                                ' line is one pair meaning present in myModulos and absent from
                                ' myModulosCotas, and the pairs are joined by Or. One such code is
                                ' enough: a code found in myModulos but not in myModulosCotas
                                ' makes the whole condition True. And and Or do not short-circuit,
                                ' so every Contains call runs.
                                If myModulos.Contains(StringTable.ReadString(96696)) And Not myModulosCotas.Contains(StringTable.ReadString(96696)) Or _
                                    myModulos.Contains(StringTable.ReadString(96799)) And Not myModulosCotas.Contains(StringTable.ReadString(96799)) Or _
                                    myModulos.Contains(StringTable.ReadString(96808)) And Not myModulosCotas.Contains(StringTable.ReadString(96808)) Or _
                                    myModulos.Contains(StringTable.ReadString(96817)) And Not myModulosCotas.Contains(StringTable.ReadString(96817)) Or _
                                    myModulos.Contains(StringTable.ReadString(96826)) And Not myModulosCotas.Contains(StringTable.ReadString(96826)) Or _
                                    myModulos.Contains(StringTable.ReadString(96835)) And Not myModulosCotas.Contains(StringTable.ReadString(96835)) Or _
                                    myModulos.Contains(StringTable.ReadString(96844)) And Not myModulosCotas.Contains(StringTable.ReadString(96844)) Or _
                                    myModulos.Contains(StringTable.ReadString(4121870)) And Not myModulosCotas.Contains(StringTable.ReadString(4121870)) Or _
                                    myModulos.Contains(StringTable.ReadString(4121879)) And Not myModulosCotas.Contains(StringTable.ReadString(4121879)) Or _
                                    myModulos.Contains(StringTable.ReadString(4121888)) And Not myModulosCotas.Contains(StringTable.ReadString(4121888)) Or _
                                    myModulos.Contains(StringTable.ReadString(4121897)) And Not myModulosCotas.Contains(StringTable.ReadString(4121897)) Or _
                                    myModulos.Contains(StringTable.ReadString(4121906)) And Not myModulosCotas.Contains(StringTable.ReadString(4121906)) Or _
                                    myModulos.Contains(StringTable.ReadString(4121915)) And Not myModulosCotas.Contains(StringTable.ReadString(4121915)) Or _
                                    myModulos.Contains(StringTable.ReadString(4121924)) And Not myModulosCotas.Contains(StringTable.ReadString(4121924)) Or _
                                    myModulos.Contains(StringTable.ReadString(4121933)) And Not myModulosCotas.Contains(StringTable.ReadString(4121933)) Or _
                                    myModulos.Contains(StringTable.ReadString(4121942)) And Not myModulosCotas.Contains(StringTable.ReadString(4121942)) Or _
                                    myModulos.Contains(StringTable.ReadString(4121951)) And Not myModulosCotas.Contains(StringTable.ReadString(4121951)) Or _
                                    myModulos.Contains(StringTable.ReadString(4121960)) And Not myModulosCotas.Contains(StringTable.ReadString(4121960)) Or _
                                    myModulos.Contains(StringTable.ReadString(4121969)) And Not myModulosCotas.Contains(StringTable.ReadString(4121969)) Or _
                                    myModulos.Contains(StringTable.ReadString(4121978)) And Not myModulosCotas.Contains(StringTable.ReadString(4121978)) Or _
                                    myModulos.Contains(StringTable.ReadString(4121987)) And Not myModulosCotas.Contains(StringTable.ReadString(4121987)) Or _
                                    myModulos.Contains(StringTable.ReadString(4121996)) And Not myModulosCotas.Contains(StringTable.ReadString(4121996)) Or _
                                    myModulos.Contains(StringTable.ReadString(4122005)) And Not myModulosCotas.Contains(StringTable.ReadString(4122005)) Or _
                                    myModulos.Contains(StringTable.ReadString(4122014)) And Not myModulosCotas.Contains(StringTable.ReadString(4122014)) Then
                                    ' The flag is set only when SaveDocument returns True; a False
                                    ' result leaves it as it was.
                                    If DictionaryAddIn.SaveDocument(License.VersionNumber, "", "", "", "", "", "", "", "", "", "", "", "") Then
                                        bolIsTresholded = True
                                    End If
                                End If
                            End If
                    End Select
                Next

                ' Exit Sub here leaves before the checkboxes are updated and before both message
                ' checks after the inner block.
                If bolIsTresholded = False Then

                    Call DictionaryAddIn.ShowMessage(StringTable.ReadString(4122023), StringTable.ReadString(9819), 0, 0, "", Color.Empty, StringTable.ReadString(12546))
                    Exit Sub
                End If

                Dim reportText As String = DictionaryAddIn.BuildReport()

                ' Each checkbox mirrors one DictionaryAddIn flag, and the bit numbers do not
                ' follow the checkbox order, so keep each pairing intact when editing.
                chkElastic.Checked = DictionaryAddIn.FlagBit0
                chkCopyPaste.Checked = DictionaryAddIn.FlagBit1
                chkMenuCodeSearch.Checked = DictionaryAddIn.FlagBit2
                chkSaveToExcel.Checked = DictionaryAddIn.FlagBit3
                chkNextID.Checked = DictionaryAddIn.FlagBit4
                chkTGPExecute.Checked = DictionaryAddIn.FlagBit8
                chkTGPRemember.Checked = DictionaryAddIn.FlagBit7
                chkTGPRemote.Checked = DictionaryAddIn.FlagBit11
                chkTGPValidate.Checked = DictionaryAddIn.FlagBit9
                chkFreeVersion.Checked = DictionaryAddIn.FlagBit5

            Catch ex As Exception

            End Try

            ' Reached after the inner block finishes or after its exception was swallowed, so
            ' xmlDOC and myVersionNumber may hold partial values; a match on either one shows a
            ' message and stops.
            If xmlDOC = StringTable.ReadString(846846) Or myVersionNumber = StringTable.ReadString(846846) Then
                Call DictionaryAddIn.ShowMessage(StringTable.ReadString(4121314), StringTable.ReadString(9819), 0, 0, "", Color.Empty, StringTable.ReadString(12546))
                Exit Sub
            End If

            ' The success message needs both an initialized add-in and a successful save during
            ' the loop.
            If DictionaryAddIn.Initialized And bolIsTresholded Then
                Call DictionaryAddIn.ShowMessage(StringTable.ReadString(4122169), StringTable.ReadString(4117028), 0, 0, "", Color.LimeGreen, StringTable.ReadString(12546))
            End If

        Catch ex As Exception

            ' Handles failures outside the inner block, such as building the binding or the
            ' client, and appends the exception text to the table message.
            Dim messageShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(97512) & ex.Message, StringTable.ReadString(4117028), 0, 0, "", Color.Red, StringTable.ReadString(12546))

        End Try

    End Sub

End Class

End Namespace
