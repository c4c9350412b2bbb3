' Builds the configuration form's favourites tree, a four-level hierarchy of labels from TTRC and
' StringTable. It then chooses whether the user can use the tree or must first press
' btnEnableRemember. LoadRememberTree creates a new tree in the _treeView field, fills it, removes
' some first-level sections, and runs a query on DictionaryAddIn.FourthConnection. It uses the
' query result to enable either the tree or the button, then places the tree in advPnlRemember.
' After that it calls AtualizaListaFavoritos and sets _isPendingRefresh. The connection must
' already be open and free for a new reader before this method runs.
Namespace App
Partial Class ConfigForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the favourites tree inside advPnlRemember. It then checks for a result row from
    ''' TTRC.sSQLCommand3115 to decide whether the tree or btnEnableRemember is enabled. The button
    ''' caption includes the current database name. Any failure is reported to the user by the Catch.
    ''' </summary>
    Private Sub LoadRememberTree()
        ' Created outside the Try and reused only for the single query below, so constructing it
        ' cannot fail into the Catch.
        Dim cmd As New SqlClient.SqlCommand
        Dim sSQL As String
        Try
            ' Layout stays suspended until the matching ResumeLayout below, so the tree's size,
            ' position and anchoring are applied in one pass. The Catch also resumes
            ' layout, so an exception before ResumeLayout does not leave it suspended.
            Me.SuspendLayout()
            ' Every call replaces the _treeView field with a brand-new tree. Everything below,
            ' including the check handlers, is wired to this new instance only. StateImageList
            ' supplies the state images for the tree.
            _treeView = New daltaDex.advTSTreeView(Me.StateImageList)
            ' Keeps the inherited font family and changes only the size to 10 points. The root
            ' node overrides this with its own bold font further down.
            _treeView.Font = New System.Drawing.Font(_treeView.Font.FontFamily, 10)
            _treeView.ImageList = ImageListControlDesk
            _treeView.Name = "treeViewFavorites"
            _treeView.BringToFront()
            ' The width is fixed at 390 pixels and the height follows the panel at build time. For
            ' example, a 500-pixel-high advPnlRemember gives a 400-pixel-high tree. The four-side
            ' anchor set below then stretches it as the panel resizes.
            _treeView.Size = New System.Drawing.Size(390, advPnlRemember.Height - 100)
            ' Aligns the tree with the button's left edge and places it 5 pixels below the button.
            ' For example, a button at Left 10, Top 20, Height 30 puts the tree at (10, 55).
            _treeView.Location = New System.Drawing.Point(btnEnableRemember.Left, btnEnableRemember.Top + btnEnableRemember.Height + 5)
            _treeView.Anchor = System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right Or System.Windows.Forms.AnchorStyles.Top
            _treeView.BorderStyle = BorderStyle.None
            _treeView.ItemHeight = 20
            ' Both check events are routed to this form's handlers. The handlers are attached
            ' before any node exists, so they are in place for every node added below.
            AddHandler _treeView.AfterCheck, AddressOf OnTreeNodeAfterCheck
            AddHandler _treeView.BeforeCheck, AddressOf OnTreeNodeBeforeCheck

            ' AddTreeNode returns the node it adds, and that node's Nodes collection becomes the
            ' parent for the next level. The third argument equals the new node's depth in every
            ' call: 0 for this root, 1 for sections, 2 for groups and 3 for leaves. Every node
            ' gets the same NodeImages._4thLevelMenu image value.
            Dim rootFavorites = _treeView.AddTreeNode(_treeView.Nodes, TTRC.TitaniumMenuEXPRESS, 0, NodeImages._4thLevelMenu)
            ' Only the root gets the bold Segoe UI Semibold font; all other nodes keep the
            ' 10-point tree font.
            rootFavorites.NodeFont = New Font("Segoe UI Semibold", 10, FontStyle.Bold)
            Dim Admin = _treeView.AddTreeNode(rootFavorites.Nodes, TTRC.TitaniumAdministration, 1, NodeImages._4thLevelMenu)
            Dim winmnuAdvModuloConfig = _treeView.AddTreeNode(Admin.Nodes, TTRC.advMenuConfigurationModules, 2, NodeImages._4thLevelMenu)

            ' Leaf labels come either from named TTRC members or from StringTable.ReadString with
            ' a numeric key. The tree shows whatever text those calls return at build time.
            _treeView.AddTreeNode(winmnuAdvModuloConfig.Nodes, TTRC.txttrvrwtd0, 3, NodeImages._4thLevelMenu)
            Dim winmnuAdvPrefCRM = _treeView.AddTreeNode(Admin.Nodes, TTRC.winmnuAdvPrefCRM, 2, NodeImages._4thLevelMenu)

            _treeView.AddTreeNode(winmnuAdvPrefCRM.Nodes, TTRC.txttrvrwta7, 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(winmnuAdvPrefCRM.Nodes, TTRC.txttrvrwta8, 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(winmnuAdvPrefCRM.Nodes, TTRC.txttrvrwta9, 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(winmnuAdvPrefCRM.Nodes, TTRC.txttrvrwtah, 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(winmnuAdvPrefCRM.Nodes, TTRC.txttrvrwtbk, 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(winmnuAdvPrefCRM.Nodes, StringTable.ReadString(3829613), 3, NodeImages._4thLevelMenu)

            Dim winmnuAdvCustomerPreference = _treeView.AddTreeNode(Admin.Nodes, TTRC.winmnuAdvCustomerPreference, 2, NodeImages._4thLevelMenu)

            Dim mnuAdvSalesOrdeImport = _treeView.AddTreeNode(winmnuAdvCustomerPreference.Nodes, TTRC.mnuAdvSalesOrdeImport, 3, NodeImages._4thLevelMenu)

            Dim wndAdvDxWinPrefCol = _treeView.AddTreeNode(winmnuAdvCustomerPreference.Nodes, StringTable.ReadString(3829778), 3, NodeImages._4thLevelMenu)

            _treeView.AddTreeNode(winmnuAdvCustomerPreference.Nodes, TTRC.winmnuAdvDifferentCustomer, 3, NodeImages._4thLevelMenu)

            ' This section reuses TTRC.advMenuConfigurationModules, the same label given to the
            ' level-2 node under Admin. Two nodes therefore show identical text at different
            ' depths, which matters to any code that finds nodes by Text.
            Dim Fiscal = _treeView.AddTreeNode(rootFavorites.Nodes, TTRC.advMenuConfigurationModules, 1, NodeImages._4thLevelMenu)

            Dim mnuAdvFiscalPreference = _treeView.AddTreeNode(Fiscal.Nodes, TTRC.mnuAdvFiscalPreference, 2, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(mnuAdvFiscalPreference.Nodes, TTRC.wndAdvTTTSiftState, 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(mnuAdvFiscalPreference.Nodes, TTRC.AdvTTTXNotaCambio, 3, NodeImages._4thLevelMenu)

            Dim mnuAdvCompanyFiscal = _treeView.AddTreeNode(Fiscal.Nodes, TTRC.mnuAdvCompanyFiscal, 2, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(mnuAdvCompanyFiscal.Nodes, StringTable.ReadString(3830072), 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(mnuAdvCompanyFiscal.Nodes, TTRC.txttrvrwt3q, 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(mnuAdvCompanyFiscal.Nodes, TTRC.winmnuAdvImportISFPArquivo, 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(mnuAdvCompanyFiscal.Nodes, StringTable.ReadString(3830285), 3, NodeImages._4thLevelMenu)

            Dim thirdSection = _treeView.AddTreeNode(rootFavorites.Nodes, StringTable.ReadString(3830380), 1, NodeImages._4thLevelMenu)
            Dim thirdSectionGroup1 = _treeView.AddTreeNode(thirdSection.Nodes, StringTable.ReadString(3830395), 2, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(thirdSectionGroup1.Nodes, StringTable.ReadString(3830412), 3, NodeImages._4thLevelMenu)
            Dim thirdSectionGroup2 = _treeView.AddTreeNode(thirdSection.Nodes, StringTable.ReadString(3830461), 2, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(thirdSectionGroup2.Nodes, StringTable.ReadString(3830480), 3, NodeImages._4thLevelMenu)
            Dim thirdSectionGroup3 = _treeView.AddTreeNode(thirdSection.Nodes, StringTable.ReadString(3830539), 2, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(thirdSectionGroup3.Nodes, StringTable.ReadString(3830570), 3, NodeImages._4thLevelMenu)

            Dim fourthSection = _treeView.AddTreeNode(rootFavorites.Nodes, StringTable.ReadString(842105), 1, NodeImages._4thLevelMenu)
            Dim fourthSectionGroup1 = _treeView.AddTreeNode(fourthSection.Nodes, StringTable.ReadString(3830631), 2, NodeImages._4thLevelMenu)
            ' Each leaf in this section joins a StringTable label with the result of
            ' LookupHandlers.LookupSettingValue. Every call in this section passes
            ' StringTable.ReadString(3807469) as the second argument. The setting is read once,
            ' while the tree is built, so a later change to it only appears after LoadRememberTree
            ' runs again.
            _treeView.AddTreeNode(fourthSectionGroup1.Nodes, StringTable.ReadString(3830650) + LookupHandlers.LookupSettingValue(StringTable.ReadString(779879), StringTable.ReadString(3807469), StringTable.ReadString(3830671)), 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(fourthSectionGroup1.Nodes, StringTable.ReadString(3830702) + LookupHandlers.LookupSettingValue(StringTable.ReadString(779894), StringTable.ReadString(3807469), StringTable.ReadString(3830723)), 3, NodeImages._4thLevelMenu)
            Dim fourthSectionGroup2 = _treeView.AddTreeNode(fourthSection.Nodes, StringTable.ReadString(3830780), 2, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(fourthSectionGroup2.Nodes, StringTable.ReadString(3830811) + LookupHandlers.LookupSettingValue(StringTable.ReadString(780799), StringTable.ReadString(3807469), StringTable.ReadString(3763614)), 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(fourthSectionGroup2.Nodes, StringTable.ReadString(3830832) + LookupHandlers.LookupSettingValue(StringTable.ReadString(780814), StringTable.ReadString(3807469), StringTable.ReadString(3830853)), 3, NodeImages._4thLevelMenu)
            Dim fourthSectionGroup3 = _treeView.AddTreeNode(fourthSection.Nodes, StringTable.ReadString(3830884), 2, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(fourthSectionGroup3.Nodes, StringTable.ReadString(3830903) + LookupHandlers.LookupSettingValue(StringTable.ReadString(780111), StringTable.ReadString(3807469), StringTable.ReadString(3830926)), 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(fourthSectionGroup3.Nodes, StringTable.ReadString(3830971) + LookupHandlers.LookupSettingValue(StringTable.ReadString(3830994), StringTable.ReadString(3807469), StringTable.ReadString(3831011)), 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(fourthSectionGroup3.Nodes, StringTable.ReadString(3831084) + LookupHandlers.LookupSettingValue(StringTable.ReadString(3831107), StringTable.ReadString(3807469), StringTable.ReadString(3831124)), 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(fourthSectionGroup3.Nodes, StringTable.ReadString(3831187) + LookupHandlers.LookupSettingValue(StringTable.ReadString(3831210), StringTable.ReadString(3807469), StringTable.ReadString(3831227)), 3, NodeImages._4thLevelMenu)
            Dim fourthSectionGroup4 = _treeView.AddTreeNode(fourthSection.Nodes, StringTable.ReadString(849022), 2, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(fourthSectionGroup4.Nodes, StringTable.ReadString(3831298) + LookupHandlers.LookupSettingValue(StringTable.ReadString(3831319), StringTable.ReadString(3807469), StringTable.ReadString(3831334)), 3, NodeImages._4thLevelMenu)
            Dim fourthSectionGroup5 = _treeView.AddTreeNode(fourthSection.Nodes, StringTable.ReadString(3831371), 2, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(fourthSectionGroup5.Nodes, StringTable.ReadString(3831394) + LookupHandlers.LookupSettingValue(StringTable.ReadString(3831415), StringTable.ReadString(3807469), StringTable.ReadString(3831430)), 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(fourthSectionGroup5.Nodes, StringTable.ReadString(3831471) + LookupHandlers.LookupSettingValue(StringTable.ReadString(3831492), StringTable.ReadString(3807469), StringTable.ReadString(3831507)), 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(fourthSectionGroup5.Nodes, StringTable.ReadString(3831538) + LookupHandlers.LookupSettingValue(StringTable.ReadString(3831559), StringTable.ReadString(3807469), StringTable.ReadString(3831574)), 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(fourthSectionGroup5.Nodes, StringTable.ReadString(3831639) + LookupHandlers.LookupSettingValue(StringTable.ReadString(3831662), StringTable.ReadString(3807469), StringTable.ReadString(3831371)), 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(fourthSectionGroup5.Nodes, StringTable.ReadString(3831679) + LookupHandlers.LookupSettingValue(StringTable.ReadString(3831702), StringTable.ReadString(3807469), StringTable.ReadString(3831719)), 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(fourthSectionGroup5.Nodes, StringTable.ReadString(3831760) + LookupHandlers.LookupSettingValue(StringTable.ReadString(3831783), StringTable.ReadString(3807469), StringTable.ReadString(3831800)), 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(fourthSectionGroup5.Nodes, StringTable.ReadString(3831839) + LookupHandlers.LookupSettingValue(StringTable.ReadString(3831862), StringTable.ReadString(3807469), StringTable.ReadString(3831879)), 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(fourthSectionGroup5.Nodes, StringTable.ReadString(3831946) + LookupHandlers.LookupSettingValue(StringTable.ReadString(3831969), StringTable.ReadString(3807469), StringTable.ReadString(3831986)), 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(fourthSectionGroup5.Nodes, StringTable.ReadString(3832027) + LookupHandlers.LookupSettingValue(StringTable.ReadString(3832050), StringTable.ReadString(3807469), StringTable.ReadString(3832067)), 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(fourthSectionGroup5.Nodes, StringTable.ReadString(3832128) + LookupHandlers.LookupSettingValue(StringTable.ReadString(3832151), StringTable.ReadString(3807469), StringTable.ReadString(3832168)), 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(fourthSectionGroup5.Nodes, StringTable.ReadString(3832233) + LookupHandlers.LookupSettingValue(StringTable.ReadString(3832256), StringTable.ReadString(3807469), StringTable.ReadString(3832273)), 3, NodeImages._4thLevelMenu)

            Dim fifthSection = _treeView.AddTreeNode(rootFavorites.Nodes, StringTable.ReadString(3811560), 1, NodeImages._4thLevelMenu)
            Dim fifthSectionGroup1 = _treeView.AddTreeNode(fifthSection.Nodes, StringTable.ReadString(3832312), 2, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(fifthSectionGroup1.Nodes, StringTable.ReadString(3832327), 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(fifthSectionGroup1.Nodes, StringTable.ReadString(3832390), 3, NodeImages._4thLevelMenu)
            Dim fifthSectionGroup2 = _treeView.AddTreeNode(fifthSection.Nodes, StringTable.ReadString(3832441), 2, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(fifthSectionGroup2.Nodes, StringTable.ReadString(3832470), 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(fifthSectionGroup2.Nodes, StringTable.ReadString(3832531), 3, NodeImages._4thLevelMenu)
            Dim fifthSectionGroup3 = _treeView.AddTreeNode(fifthSection.Nodes, StringTable.ReadString(3832592), 2, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(fifthSectionGroup3.Nodes, StringTable.ReadString(3832643), 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(fifthSectionGroup3.Nodes, StringTable.ReadString(3832712), 3, NodeImages._4thLevelMenu)
            Dim fifthSectionGroup4 = _treeView.AddTreeNode(fifthSection.Nodes, StringTable.ReadString(3832783), 2, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(fifthSectionGroup4.Nodes, StringTable.ReadString(3832816), 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(fifthSectionGroup4.Nodes, StringTable.ReadString(3832863), 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(fifthSectionGroup4.Nodes, StringTable.ReadString(3832924), 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(fifthSectionGroup4.Nodes, StringTable.ReadString(3832981), 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(fifthSectionGroup4.Nodes, StringTable.ReadString(3833048), 3, NodeImages._4thLevelMenu)

            Dim sixthSection = _treeView.AddTreeNode(rootFavorites.Nodes, StringTable.ReadString(3811581), 1, NodeImages._4thLevelMenu)
            Dim sixthSectionGroup1 = _treeView.AddTreeNode(sixthSection.Nodes, StringTable.ReadString(127695), 2, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(sixthSectionGroup1.Nodes, StringTable.ReadString(3833139), 3, NodeImages._4thLevelMenu)
            Dim sixthSectionGroup2 = _treeView.AddTreeNode(sixthSection.Nodes, StringTable.ReadString(3833182), 2, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(sixthSectionGroup2.Nodes, StringTable.ReadString(3833191), 3, NodeImages._4thLevelMenu)
            Dim sixthSectionGroup3 = _treeView.AddTreeNode(sixthSection.Nodes, StringTable.ReadString(3833242), 2, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(sixthSectionGroup3.Nodes, StringTable.ReadString(3833277), 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(sixthSectionGroup3.Nodes, StringTable.ReadString(3833346), 3, NodeImages._4thLevelMenu)
            Dim sixthSectionGroup4 = _treeView.AddTreeNode(sixthSection.Nodes, StringTable.ReadString(3833421), 2, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(sixthSectionGroup4.Nodes, StringTable.ReadString(3833442), 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(sixthSectionGroup4.Nodes, StringTable.ReadString(3833493), 3, NodeImages._4thLevelMenu)
            Dim sixthSectionGroup5 = _treeView.AddTreeNode(sixthSection.Nodes, StringTable.ReadString(3833560), 2, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(sixthSectionGroup5.Nodes, StringTable.ReadString(3833593), 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(sixthSectionGroup5.Nodes, StringTable.ReadString(3833680), 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(sixthSectionGroup5.Nodes, StringTable.ReadString(3833777), 3, NodeImages._4thLevelMenu)
            Dim sixthSectionGroup6 = _treeView.AddTreeNode(sixthSection.Nodes, StringTable.ReadString(3774605), 2, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(sixthSectionGroup6.Nodes, StringTable.ReadString(3833870), 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(sixthSectionGroup6.Nodes, StringTable.ReadString(3833911), 3, NodeImages._4thLevelMenu)
            Dim sixthSectionGroup7 = _treeView.AddTreeNode(sixthSection.Nodes, StringTable.ReadString(3833966), 2, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(sixthSectionGroup7.Nodes, StringTable.ReadString(3833991), 3, NodeImages._4thLevelMenu)
            Dim sixthSectionGroup8 = _treeView.AddTreeNode(sixthSection.Nodes, StringTable.ReadString(3834048), 2, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(sixthSectionGroup8.Nodes, StringTable.ReadString(3834079), 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(sixthSectionGroup8.Nodes, StringTable.ReadString(3834146), 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(sixthSectionGroup8.Nodes, StringTable.ReadString(3834229), 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(sixthSectionGroup8.Nodes, StringTable.ReadString(3834326), 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(sixthSectionGroup8.Nodes, StringTable.ReadString(3834379), 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(sixthSectionGroup8.Nodes, StringTable.ReadString(3834450), 3, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(sixthSectionGroup8.Nodes, StringTable.ReadString(3834517), 3, NodeImages._4thLevelMenu)

            Dim seventhSection = _treeView.AddTreeNode(rootFavorites.Nodes, StringTable.ReadString(3811600), 1, NodeImages._4thLevelMenu)
            Dim seventhSectionGroup1 = _treeView.AddTreeNode(seventhSection.Nodes, StringTable.ReadString(127648), 2, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(seventhSectionGroup1.Nodes, StringTable.ReadString(3834572), 3, NodeImages._4thLevelMenu)

            ' This section's text is TTRC.txttrvrwtal, the first key the pruning loop below looks
            ' for. The loop therefore removes this section, together with its child, once the tree
            ' is fully built.
            Dim eighthSection = _treeView.AddTreeNode(rootFavorites.Nodes, TTRC.txttrvrwtal, 1, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(eighthSection.Nodes, StringTable.ReadString(3834623), 2, NodeImages._4thLevelMenu)

            Dim ninthSection = _treeView.AddTreeNode(rootFavorites.Nodes, StringTable.ReadString(3718928), 1, NodeImages._4thLevelMenu)
            _treeView.AddTreeNode(ninthSection.Nodes, StringTable.ReadString(3834644), 2, NodeImages._4thLevelMenu)

            ' Expands every node, including those the loop below is about to remove. The remaining
            ' sections stay expanded.
            _treeView.ExpandAll()

            For Each Item In _treeView.Nodes
                ' Walks the children from last to first so that removing one does not shift any
                ' child still waiting to be checked. With nine sections, indexes 8 down to 0,
                ' removing index 7 moves only the former index 8, which has already been visited.
                For i As Integer = Item.Nodes.Count - 1 To 0 Step -1
                    Dim SubItem = Item.Nodes(i)
                    ' Compares only direct children of the root. A deeper node carrying either
                    ' label is kept. A child whose text matches TTRC.txttrvrwtal or
                    ' StringTable.ReadString(3834674) is removed along with its subtree.
                    If SubItem.Text = TTRC.txttrvrwtal Then
                        SubItem.Remove()
                    ElseIf SubItem.Text = StringTable.ReadString(3834674) Then
                        SubItem.Remove()
                    End If
                Next
            Next

            ' Only whether this query returns at least one row matters. No column of the result is
            ' read.
            sSQL = TTRC.sSQLCommand3115

            ' The connection is not opened here, and ExecuteReader throws if it is closed.
            ' DictionaryAddIn.FourthConnection must therefore be open before this method runs;
            ' otherwise the Catch reports the error.
            cmd.Connection = DictionaryAddIn.FourthConnection
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sSQL
            Dim reader As SqlClient.SqlDataReader = cmd.ExecuteReader()
            ' Exactly one control ends up enabled. If a row exists, the tree is enabled and the
            ' button disabled; with no rows, the button is enabled and the tree disabled.
            If reader.Read Then
                btnEnableRemember.Enabled = False
                _treeView.Enabled = True
                ' The caption ends with the trimmed database name. For example, a DatabaseName of
                ' "Sales  " produces TTRC.AdvRememberEnabledFor followed by "Sales".
                btnEnableRemember.Text = TTRC.AdvRememberEnabledFor + DictionaryAddIn.DatabaseName.ToString.Trim

            Else
                ' With no row, the tree is still built and added below, but it stays disabled
                ' until this method runs again and finds a row.
                btnEnableRemember.Enabled = True
                _treeView.Enabled = False
                btnEnableRemember.Text = TTRC.AdvEnableRememberUserID + DictionaryAddIn.DatabaseName.ToString.Trim

            End If
            ' Closing the reader frees the connection for other commands. SqlClient rejects a
            ' second open reader on the same connection unless multiple active result sets are
            ' enabled.
            reader.Close()
            ' The tree joins the panel only after it is fully built and configured. If anything
            ' above fails, the Catch runs and this new tree is never shown.
            advPnlRemember.Controls.Add(_treeView)
            Me.ResumeLayout()

            ' Runs only after the tree is populated, pruned, enabled or disabled, and visible in
            ' the panel, so it works on the finished _treeView.
            AtualizaListaFavoritos()
            ' Any exception here or above ends the method in the Catch, which shows a message,
            ' and _isPendingRefresh is then not set.
            If _treeView.Nodes(0) IsNot Nothing Then
                ' Nodes(0) is rootFavorites, because pruning removes only its children. Selecting
                ' it puts the selection on the top of the tree.
                _treeView.SelectedNode = _treeView.Nodes(0)
            End If
            ' Set as the last step, after the tree has been built, shown and given its initial
            ' selection.
            _isPendingRefresh = True
        Catch ex As Exception
            Me.ResumeLayout()
            ' Only the exception message is shown and the exception is not rethrown. The caller
            ' continues normally, while _treeView may hold a partly built tree that was never
            ' added to advPnlRemember.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
End Namespace
