' Builds a two-column DataTable of the add-in's forms that currently report changes or are open,
' each paired with a status text, and returns it to the caller. A long fixed sequence of checks on
' DictionaryAddIn members adds one row per form whose IsChanged or IsOpen is True. A separate
' group of five forms is never listed: each one is either collected into a text of changed names
' or closed. Next, depending on DictionaryAddIn feature flags, the same table is passed to several
' helper methods in a fixed order, and open windows from Application.OpenForms that match a marker
' text are appended. Finally, every row's name column is rewritten through LookupSettingValue. All
' display text comes from StringTable.ReadString, and any exception stops the sequence, shows a
' message through DictionaryAddIn.ShowMessage and returns the rows built so far.
Namespace App
Partial Friend Class LookupHandlers

    ''' <summary>
    ''' Returns a Datatable with the Forms opened by the user
    ''' </summary>
    Friend Shared Function BuildStatusTable(ByVal userName As String) As DataTable

        ' A new table is created on every call and handed back to the caller, so nothing built
        ' here carries over between calls. Every later step appends to or edits this one object,
        ' including the helper methods it is passed to further down.
        Dim dtForms As New DataTable
        ' The name column is added first, so it sits at index 0. Every Rows.Add array below puts
        ' the form name first to match that position, and the final loop rewrites index 0 by
        ' number. Swapping these two Add calls would put names and statuses in the wrong columns.
        ' Columns.Add with only a name creates a String column, so each stored value is kept as
        ' text.
        Dim colForm As DataColumn = dtForms.Columns.Add(StringTable.ReadString(110514))
        ' The status column sits at index 1 and receives the second element of each row array: one
        ' of two status texts read from StringTable, or an empty string.
        Dim colStatus As DataColumn = dtForms.Columns.Add(StringTable.ReadString(835434))
        ' Starts empty and only grows in the five-form group further down, where each changed
        ' form's text is appended followed by the separator read for id 16995. A non-empty value
        ' therefore always ends with that separator.
        Dim changedForms As String = ""
        ' Everything up to the final name remapping runs inside one Try. The first exception
        ' anywhere skips all remaining checks, helper calls and the remapping, and control goes
        ' straight to the Catch block below.
        Try
            ' VB's Or evaluates both operands, so IsOpen is read even when IsChanged is already
            ' True. A row is added when either flag is True; a form with both False adds nothing,
            ' which keeps closed, unchanged forms out of the table. If this member were Nothing,
            ' reading IsChanged would throw and end the whole build through the Catch.
            If DictionaryAddIn.c852dc456dbdb8dec4e83926ddee1751e.IsChanged Or DictionaryAddIn.c852dc456dbdb8dec4e83926ddee1751e.IsOpen Then
                ' The name is the form's ToString with every occurrence of the text for id 844121
                ' removed. The status comes from the nested IIf, where IsChanged wins over IsOpen.
                ' Example: IsChanged True and IsOpen True gives the text for 835538; IsChanged
                ' False and IsOpen True gives the text for 835553. IIf is a function, so all its
                ' arguments, including both status ReadString calls, are evaluated before one is
                ' picked.
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c852dc456dbdb8dec4e83926ddee1751e.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c852dc456dbdb8dec4e83926ddee1751e.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c852dc456dbdb8dec4e83926ddee1751e.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            ' Rows are added in the order these checks appear, so the table lists forms in this
            ' fixed sequence rather than in the order they were opened. Moving a block moves its
            ' row.
            If DictionaryAddIn.cc83826c4e218dba0d297d7425377fff4.IsChanged Or DictionaryAddIn.cc83826c4e218dba0d297d7425377fff4.IsOpen Then
                ' Rows.Add(Object()) creates the row, fills it positionally and appends it in one
                ' call. The returned DataRow is kept in a local scoped to this If block, which is
                ' why every block can declare its own drFORM without a name clash.
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.cc83826c4e218dba0d297d7425377fff4.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.cc83826c4e218dba0d297d7425377fff4.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.cc83826c4e218dba0d297d7425377fff4.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c37859db3308f9b54ffbbaa10c1431d53.IsChanged Or DictionaryAddIn.c37859db3308f9b54ffbbaa10c1431d53.IsOpen Then
                ' This block drops the DataRow returned by Rows.Add instead of storing it. The row
                ' is appended to the table exactly as in the blocks that keep it in drFORM.
                dtForms.Rows.Add(New Object() {DictionaryAddIn.c37859db3308f9b54ffbbaa10c1431d53.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c37859db3308f9b54ffbbaa10c1431d53.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c37859db3308f9b54ffbbaa10c1431d53.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            ' The name and status expressions must read the same DictionaryAddIn member as the
            ' condition. When copying a block for another form, changing only some of the
            ' references would list one form's name with another form's status.
            If DictionaryAddIn.c6303ce0b475c423a550a9f1ee20ba9b5.IsChanged Or DictionaryAddIn.c6303ce0b475c423a550a9f1ee20ba9b5.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c6303ce0b475c423a550a9f1ee20ba9b5.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c6303ce0b475c423a550a9f1ee20ba9b5.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c6303ce0b475c423a550a9f1ee20ba9b5.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            ' The table has no primary key or unique constraint. If two members produce the same
            ' text after the 844121 removal, both rows are added and the name appears twice.
            If DictionaryAddIn.ca1a596b9c9f5ac30b3724aae4530847c.IsChanged Or DictionaryAddIn.ca1a596b9c9f5ac30b3724aae4530847c.IsOpen Then
                dtForms.Rows.Add(New Object() {DictionaryAddIn.ca1a596b9c9f5ac30b3724aae4530847c.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.ca1a596b9c9f5ac30b3724aae4530847c.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.ca1a596b9c9f5ac30b3724aae4530847c.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            ' String.Replace with a string argument matches ordinally and case-sensitively. The
            ' 844121 text is removed only where it appears with exactly the same casing; any other
            ' casing stays in the displayed name.
            If DictionaryAddIn.c97b9a411031b7c1e5961e9fde27f1b78.IsChanged Or DictionaryAddIn.c97b9a411031b7c1e5961e9fde27f1b78.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c97b9a411031b7c1e5961e9fde27f1b78.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c97b9a411031b7c1e5961e9fde27f1b78.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c97b9a411031b7c1e5961e9fde27f1b78.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c078b97bf8b2d15e2a4c20483f1a5d741.IsChanged Or DictionaryAddIn.c078b97bf8b2d15e2a4c20483f1a5d741.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c078b97bf8b2d15e2a4c20483f1a5d741.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c078b97bf8b2d15e2a4c20483f1a5d741.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c078b97bf8b2d15e2a4c20483f1a5d741.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            ' Because IsChanged alone satisfies the condition, a changed form is listed even when
            ' it does not report being open. Example: IsChanged True and IsOpen False still adds a
            ' row, with the text for 835538 as its status.
            If DictionaryAddIn.c7976aeac143ee67db794f964c7404ac3.IsChanged Or DictionaryAddIn.c7976aeac143ee67db794f964c7404ac3.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c7976aeac143ee67db794f964c7404ac3.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c7976aeac143ee67db794f964c7404ac3.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c7976aeac143ee67db794f964c7404ac3.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c9fe228c2defe34519b86475518f2f74a.IsChanged Or DictionaryAddIn.c9fe228c2defe34519b86475518f2f74a.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c9fe228c2defe34519b86475518f2f74a.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c9fe228c2defe34519b86475518f2f74a.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c9fe228c2defe34519b86475518f2f74a.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c1bc07bf7ff6887af8d511077d7d14456.IsChanged Or DictionaryAddIn.c1bc07bf7ff6887af8d511077d7d14456.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c1bc07bf7ff6887af8d511077d7d14456.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c1bc07bf7ff6887af8d511077d7d14456.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c1bc07bf7ff6887af8d511077d7d14456.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            ' Each listed form costs three StringTable.ReadString calls: the 844121 text for the
            ' name and both status texts, because IIf evaluates every argument. Forms that are
            ' neither changed nor open cost none, since the row expression is never reached.
            If DictionaryAddIn.cde25ae091b8e2008a80dcdbfbe859f94.IsChanged Or DictionaryAddIn.cde25ae091b8e2008a80dcdbfbe859f94.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.cde25ae091b8e2008a80dcdbfbe859f94.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.cde25ae091b8e2008a80dcdbfbe859f94.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.cde25ae091b8e2008a80dcdbfbe859f94.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.cca9a96e8ff8c09f80a728a96caa40f1d.IsChanged Or DictionaryAddIn.cca9a96e8ff8c09f80a728a96caa40f1d.IsOpen Then
                dtForms.Rows.Add(New Object() {DictionaryAddIn.cca9a96e8ff8c09f80a728a96caa40f1d.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.cca9a96e8ff8c09f80a728a96caa40f1d.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.cca9a96e8ff8c09f80a728a96caa40f1d.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            ' Each block adds at most one row. After this sequence the table holds anywhere from
            ' zero rows, when no checked form is changed or open, up to one row per block.
            If DictionaryAddIn.c26fbc827fae17ef92fe01c03e89f7c0a.IsChanged Or DictionaryAddIn.c26fbc827fae17ef92fe01c03e89f7c0a.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c26fbc827fae17ef92fe01c03e89f7c0a.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c26fbc827fae17ef92fe01c03e89f7c0a.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c26fbc827fae17ef92fe01c03e89f7c0a.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.cabb7f3a0cdb868e787269000f2b5f35a.IsChanged Or DictionaryAddIn.cabb7f3a0cdb868e787269000f2b5f35a.IsOpen Then
                dtForms.Rows.Add(New Object() {DictionaryAddIn.cabb7f3a0cdb868e787269000f2b5f35a.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.cabb7f3a0cdb868e787269000f2b5f35a.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.cabb7f3a0cdb868e787269000f2b5f35a.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c327544e1637872b2825d9b9a89c90c1c.IsChanged Or DictionaryAddIn.c327544e1637872b2825d9b9a89c90c1c.IsOpen Then
                dtForms.Rows.Add(New Object() {DictionaryAddIn.c327544e1637872b2825d9b9a89c90c1c.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c327544e1637872b2825d9b9a89c90c1c.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c327544e1637872b2825d9b9a89c90c1c.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c226f6205af11336adfade22f5a380d43.IsChanged Or DictionaryAddIn.c226f6205af11336adfade22f5a380d43.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c226f6205af11336adfade22f5a380d43.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c226f6205af11336adfade22f5a380d43.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c226f6205af11336adfade22f5a380d43.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c22515a0755831d67aa2652243e1fd7cc.IsChanged Or DictionaryAddIn.c22515a0755831d67aa2652243e1fd7cc.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c22515a0755831d67aa2652243e1fd7cc.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c22515a0755831d67aa2652243e1fd7cc.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c22515a0755831d67aa2652243e1fd7cc.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c48c3567116aea8e1ba750af8d220e7e2.IsChanged Or DictionaryAddIn.c48c3567116aea8e1ba750af8d220e7e2.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c48c3567116aea8e1ba750af8d220e7e2.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c48c3567116aea8e1ba750af8d220e7e2.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c48c3567116aea8e1ba750af8d220e7e2.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.cc0281c0f26eb11ca17b0dda785265067.IsChanged Or DictionaryAddIn.cc0281c0f26eb11ca17b0dda785265067.IsOpen Then
                dtForms.Rows.Add(New Object() {DictionaryAddIn.cc0281c0f26eb11ca17b0dda785265067.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.cc0281c0f26eb11ca17b0dda785265067.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.cc0281c0f26eb11ca17b0dda785265067.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c72b83fbd3ced4107a7467768e2341b61.IsChanged Or DictionaryAddIn.c72b83fbd3ced4107a7467768e2341b61.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c72b83fbd3ced4107a7467768e2341b61.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c72b83fbd3ced4107a7467768e2341b61.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c72b83fbd3ced4107a7467768e2341b61.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.cfc589eeb6b8994ac615ce03abb3631c9.IsChanged Or DictionaryAddIn.cfc589eeb6b8994ac615ce03abb3631c9.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.cfc589eeb6b8994ac615ce03abb3631c9.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.cfc589eeb6b8994ac615ce03abb3631c9.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.cfc589eeb6b8994ac615ce03abb3631c9.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            ' For these members the displayed name comes only from ToString. Changing what a
            ' form's ToString returns changes its row text here, and then the key later passed to
            ' LookupSettingValue.
            If DictionaryAddIn.ccabe74ed938077ce74667b3a22a27908.IsChanged Or DictionaryAddIn.ccabe74ed938077ce74667b3a22a27908.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.ccabe74ed938077ce74667b3a22a27908.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.ccabe74ed938077ce74667b3a22a27908.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.ccabe74ed938077ce74667b3a22a27908.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c6785094907512ab2eef73ce5c7df7e54.IsChanged Or DictionaryAddIn.c6785094907512ab2eef73ce5c7df7e54.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c6785094907512ab2eef73ce5c7df7e54.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c6785094907512ab2eef73ce5c7df7e54.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c6785094907512ab2eef73ce5c7df7e54.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c0e5d0342976d9bba82eb72336930b5e5.IsChanged Or DictionaryAddIn.c0e5d0342976d9bba82eb72336930b5e5.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c0e5d0342976d9bba82eb72336930b5e5.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c0e5d0342976d9bba82eb72336930b5e5.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c0e5d0342976d9bba82eb72336930b5e5.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c9f91ce2b467c1998294c1b0c351ac617.IsChanged Or DictionaryAddIn.c9f91ce2b467c1998294c1b0c351ac617.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c9f91ce2b467c1998294c1b0c351ac617.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c9f91ce2b467c1998294c1b0c351ac617.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c9f91ce2b467c1998294c1b0c351ac617.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c13ac42b7dfe693f8a6d80c2e4637299d.IsChanged Or DictionaryAddIn.c13ac42b7dfe693f8a6d80c2e4637299d.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c13ac42b7dfe693f8a6d80c2e4637299d.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c13ac42b7dfe693f8a6d80c2e4637299d.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c13ac42b7dfe693f8a6d80c2e4637299d.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c5daae847290e7a68f74ff0a789fdd9c7.IsChanged Or DictionaryAddIn.c5daae847290e7a68f74ff0a789fdd9c7.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c5daae847290e7a68f74ff0a789fdd9c7.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c5daae847290e7a68f74ff0a789fdd9c7.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c5daae847290e7a68f74ff0a789fdd9c7.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c147780f68c8da563439f1bdac9373f02.IsChanged Or DictionaryAddIn.c147780f68c8da563439f1bdac9373f02.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c147780f68c8da563439f1bdac9373f02.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c147780f68c8da563439f1bdac9373f02.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c147780f68c8da563439f1bdac9373f02.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.cd2571a5be27963d9a3b35a9dffabd179.IsChanged Or DictionaryAddIn.cd2571a5be27963d9a3b35a9dffabd179.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.cd2571a5be27963d9a3b35a9dffabd179.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.cd2571a5be27963d9a3b35a9dffabd179.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.cd2571a5be27963d9a3b35a9dffabd179.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.cf2115ca2c656db5317f847b4f9450fcf.IsChanged Or DictionaryAddIn.cf2115ca2c656db5317f847b4f9450fcf.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.cf2115ca2c656db5317f847b4f9450fcf.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.cf2115ca2c656db5317f847b4f9450fcf.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.cf2115ca2c656db5317f847b4f9450fcf.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.cf0bc980471eb5c1fcc0a80a413f1da5e.IsChanged Or DictionaryAddIn.cf0bc980471eb5c1fcc0a80a413f1da5e.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.cf0bc980471eb5c1fcc0a80a413f1da5e.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.cf0bc980471eb5c1fcc0a80a413f1da5e.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.cf0bc980471eb5c1fcc0a80a413f1da5e.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c89654e533d4271e4e6ce13e6b3c15711.IsChanged Or DictionaryAddIn.c89654e533d4271e4e6ce13e6b3c15711.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c89654e533d4271e4e6ce13e6b3c15711.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c89654e533d4271e4e6ce13e6b3c15711.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c89654e533d4271e4e6ce13e6b3c15711.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            ' The Object array has exactly two elements to match the two columns. Rows.Add throws
            ' an ArgumentException when the array is longer than the column count, so adding a
            ' third value here needs a third column added at the top first.
            If DictionaryAddIn.c184b674335878700664038514e38522a.IsChanged Or DictionaryAddIn.c184b674335878700664038514e38522a.IsOpen Then
                dtForms.Rows.Add(New Object() {DictionaryAddIn.c184b674335878700664038514e38522a.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c184b674335878700664038514e38522a.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c184b674335878700664038514e38522a.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c298582d529b2c7f8ac73536aa3be4bc7.IsChanged Or DictionaryAddIn.c298582d529b2c7f8ac73536aa3be4bc7.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c298582d529b2c7f8ac73536aa3be4bc7.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c298582d529b2c7f8ac73536aa3be4bc7.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c298582d529b2c7f8ac73536aa3be4bc7.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.cf2cd7acba8d34eb34af01079a821776a.IsChanged Or DictionaryAddIn.cf2cd7acba8d34eb34af01079a821776a.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.cf2cd7acba8d34eb34af01079a821776a.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.cf2cd7acba8d34eb34af01079a821776a.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.cf2cd7acba8d34eb34af01079a821776a.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.cba901794e65fd7c248f795a7a72ad95a.IsChanged Or DictionaryAddIn.cba901794e65fd7c248f795a7a72ad95a.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.cba901794e65fd7c248f795a7a72ad95a.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.cba901794e65fd7c248f795a7a72ad95a.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.cba901794e65fd7c248f795a7a72ad95a.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.cb941f7e15511fe097012e196eaa96b9b.IsChanged Or DictionaryAddIn.cb941f7e15511fe097012e196eaa96b9b.IsOpen Then
                dtForms.Rows.Add(New Object() {DictionaryAddIn.cb941f7e15511fe097012e196eaa96b9b.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.cb941f7e15511fe097012e196eaa96b9b.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.cb941f7e15511fe097012e196eaa96b9b.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c0d29b9c061d2771540d2891a56077d2d.IsChanged Or DictionaryAddIn.c0d29b9c061d2771540d2891a56077d2d.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c0d29b9c061d2771540d2891a56077d2d.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c0d29b9c061d2771540d2891a56077d2d.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c0d29b9c061d2771540d2891a56077d2d.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.cde94313a35700c9499bea8611555c57b.IsChanged Or DictionaryAddIn.cde94313a35700c9499bea8611555c57b.IsOpen Then
                dtForms.Rows.Add(New Object() {DictionaryAddIn.cde94313a35700c9499bea8611555c57b.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.cde94313a35700c9499bea8611555c57b.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.cde94313a35700c9499bea8611555c57b.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c8d05eef7d6380ca186123bb793b69f6b.IsChanged Or DictionaryAddIn.c8d05eef7d6380ca186123bb793b69f6b.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c8d05eef7d6380ca186123bb793b69f6b.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c8d05eef7d6380ca186123bb793b69f6b.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c8d05eef7d6380ca186123bb793b69f6b.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c31e3f8577a6c71845e439adbe8706996.IsChanged Or DictionaryAddIn.c31e3f8577a6c71845e439adbe8706996.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c31e3f8577a6c71845e439adbe8706996.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c31e3f8577a6c71845e439adbe8706996.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c31e3f8577a6c71845e439adbe8706996.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c7ff64861fb96e8ef80883873eaba687d.IsChanged Or DictionaryAddIn.c7ff64861fb96e8ef80883873eaba687d.IsOpen Then
                dtForms.Rows.Add(New Object() {DictionaryAddIn.c7ff64861fb96e8ef80883873eaba687d.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c7ff64861fb96e8ef80883873eaba687d.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c7ff64861fb96e8ef80883873eaba687d.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c6eefa84e5e02940b2f9827303e91dcf6.IsChanged Or DictionaryAddIn.c6eefa84e5e02940b2f9827303e91dcf6.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c6eefa84e5e02940b2f9827303e91dcf6.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c6eefa84e5e02940b2f9827303e91dcf6.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c6eefa84e5e02940b2f9827303e91dcf6.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c23b6f95ffdf7c3376e273e6a881412cd.IsChanged Or DictionaryAddIn.c23b6f95ffdf7c3376e273e6a881412cd.IsOpen Then
                dtForms.Rows.Add(New Object() {DictionaryAddIn.c23b6f95ffdf7c3376e273e6a881412cd.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c23b6f95ffdf7c3376e273e6a881412cd.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c23b6f95ffdf7c3376e273e6a881412cd.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c5c78eec9ab88a232372837af516df7c6.IsChanged Or DictionaryAddIn.c5c78eec9ab88a232372837af516df7c6.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c5c78eec9ab88a232372837af516df7c6.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c5c78eec9ab88a232372837af516df7c6.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c5c78eec9ab88a232372837af516df7c6.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c2cfd870db920dc5000246dc83c3f1cac.IsChanged Or DictionaryAddIn.c2cfd870db920dc5000246dc83c3f1cac.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c2cfd870db920dc5000246dc83c3f1cac.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c2cfd870db920dc5000246dc83c3f1cac.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c2cfd870db920dc5000246dc83c3f1cac.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c9ceee6fd21c7e00825f1e91c1298a5c0.IsChanged Or DictionaryAddIn.c9ceee6fd21c7e00825f1e91c1298a5c0.IsOpen Then
                dtForms.Rows.Add(New Object() {DictionaryAddIn.c9ceee6fd21c7e00825f1e91c1298a5c0.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c9ceee6fd21c7e00825f1e91c1298a5c0.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c9ceee6fd21c7e00825f1e91c1298a5c0.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.cc0e5c93f7daaffa1e8746159b555bd47.IsChanged Or DictionaryAddIn.cc0e5c93f7daaffa1e8746159b555bd47.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.cc0e5c93f7daaffa1e8746159b555bd47.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.cc0e5c93f7daaffa1e8746159b555bd47.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.cc0e5c93f7daaffa1e8746159b555bd47.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.cd1a81f2c99738dde401aad8843ce4910.IsChanged Or DictionaryAddIn.cd1a81f2c99738dde401aad8843ce4910.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.cd1a81f2c99738dde401aad8843ce4910.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.cd1a81f2c99738dde401aad8843ce4910.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.cd1a81f2c99738dde401aad8843ce4910.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c7b21bac53a7cfa74138dace5d766dc20.IsChanged Or DictionaryAddIn.c7b21bac53a7cfa74138dace5d766dc20.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c7b21bac53a7cfa74138dace5d766dc20.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c7b21bac53a7cfa74138dace5d766dc20.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c7b21bac53a7cfa74138dace5d766dc20.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c1659ad30ddd124c88cd4119768ba7ee2.IsChanged Or DictionaryAddIn.c1659ad30ddd124c88cd4119768ba7ee2.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c1659ad30ddd124c88cd4119768ba7ee2.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c1659ad30ddd124c88cd4119768ba7ee2.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c1659ad30ddd124c88cd4119768ba7ee2.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c7573b8548853337ad475805fcfc36b9c.IsChanged Or DictionaryAddIn.c7573b8548853337ad475805fcfc36b9c.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c7573b8548853337ad475805fcfc36b9c.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c7573b8548853337ad475805fcfc36b9c.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c7573b8548853337ad475805fcfc36b9c.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c15f85cddf4be549a5a2a3e2cfb521560.IsChanged Or DictionaryAddIn.c15f85cddf4be549a5a2a3e2cfb521560.IsOpen Then
                dtForms.Rows.Add(New Object() {DictionaryAddIn.c15f85cddf4be549a5a2a3e2cfb521560.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c15f85cddf4be549a5a2a3e2cfb521560.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c15f85cddf4be549a5a2a3e2cfb521560.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            ' Both status ids are repeated literally in every block. Changing the id in one block
            ' but not the others would give that form a different status wording from the rest of
            ' the table.
            If DictionaryAddIn.c0ee70ea1b4b1b60358c59cec52593f60.IsChanged Or DictionaryAddIn.c0ee70ea1b4b1b60358c59cec52593f60.IsOpen Then
                dtForms.Rows.Add(New Object() {DictionaryAddIn.c0ee70ea1b4b1b60358c59cec52593f60.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c0ee70ea1b4b1b60358c59cec52593f60.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c0ee70ea1b4b1b60358c59cec52593f60.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c25e63990379f1922f89408cd100e0cef.IsChanged Or DictionaryAddIn.c25e63990379f1922f89408cd100e0cef.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c25e63990379f1922f89408cd100e0cef.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c25e63990379f1922f89408cd100e0cef.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c25e63990379f1922f89408cd100e0cef.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.cde2f3b0f0918ebd05bffe77552e6e929.IsChanged Or DictionaryAddIn.cde2f3b0f0918ebd05bffe77552e6e929.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.cde2f3b0f0918ebd05bffe77552e6e929.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.cde2f3b0f0918ebd05bffe77552e6e929.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.cde2f3b0f0918ebd05bffe77552e6e929.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.cee7cd0548641d280620ff21d07e60981.IsChanged Or DictionaryAddIn.cee7cd0548641d280620ff21d07e60981.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.cee7cd0548641d280620ff21d07e60981.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.cee7cd0548641d280620ff21d07e60981.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.cee7cd0548641d280620ff21d07e60981.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c52818e6994c0c6d71f742fc8147346ea.IsChanged Or DictionaryAddIn.c52818e6994c0c6d71f742fc8147346ea.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c52818e6994c0c6d71f742fc8147346ea.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c52818e6994c0c6d71f742fc8147346ea.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c52818e6994c0c6d71f742fc8147346ea.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.cef1c1d73a83aa9d3cd19611b9d1a7454.IsChanged Or DictionaryAddIn.cef1c1d73a83aa9d3cd19611b9d1a7454.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.cef1c1d73a83aa9d3cd19611b9d1a7454.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.cef1c1d73a83aa9d3cd19611b9d1a7454.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.cef1c1d73a83aa9d3cd19611b9d1a7454.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c0174d6a33e985da0069f4e351c7c21b5.IsChanged Or DictionaryAddIn.c0174d6a33e985da0069f4e351c7c21b5.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c0174d6a33e985da0069f4e351c7c21b5.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c0174d6a33e985da0069f4e351c7c21b5.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c0174d6a33e985da0069f4e351c7c21b5.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c9f52c106e75dfa10c626befeaac2c384.IsChanged Or DictionaryAddIn.c9f52c106e75dfa10c626befeaac2c384.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c9f52c106e75dfa10c626befeaac2c384.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c9f52c106e75dfa10c626befeaac2c384.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c9f52c106e75dfa10c626befeaac2c384.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c9c9ff4a2379de60f5dc263ef20a0e42b.IsChanged Or DictionaryAddIn.c9c9ff4a2379de60f5dc263ef20a0e42b.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c9c9ff4a2379de60f5dc263ef20a0e42b.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c9c9ff4a2379de60f5dc263ef20a0e42b.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c9c9ff4a2379de60f5dc263ef20a0e42b.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.ce58cb205405738d1fb398bbb20ad8822.IsChanged Or DictionaryAddIn.ce58cb205405738d1fb398bbb20ad8822.IsOpen Then
                dtForms.Rows.Add(New Object() {DictionaryAddIn.ce58cb205405738d1fb398bbb20ad8822.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.ce58cb205405738d1fb398bbb20ad8822.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.ce58cb205405738d1fb398bbb20ad8822.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c82e293300e3d0f05d97f4de99daea8e5.IsChanged Or DictionaryAddIn.c82e293300e3d0f05d97f4de99daea8e5.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c82e293300e3d0f05d97f4de99daea8e5.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c82e293300e3d0f05d97f4de99daea8e5.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c82e293300e3d0f05d97f4de99daea8e5.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            ' RmaUpdateForm is checked in exactly the same way as the members above, and nothing
            ' in this method treats named members differently. Renaming or replacing a member
            ' means updating every reference to it within its own block.
            If DictionaryAddIn.RmaUpdateForm.IsChanged Or DictionaryAddIn.RmaUpdateForm.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.RmaUpdateForm.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.RmaUpdateForm.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.RmaUpdateForm.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.RtvMaintenanceForm.IsChanged Or DictionaryAddIn.RtvMaintenanceForm.IsOpen Then
                dtForms.Rows.Add(New Object() {DictionaryAddIn.RtvMaintenanceForm.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.RtvMaintenanceForm.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.RtvMaintenanceForm.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.RtvReceivingForm.IsChanged Or DictionaryAddIn.RtvReceivingForm.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.RtvReceivingForm.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.RtvReceivingForm.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.RtvReceivingForm.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.RtvShippingMultiUserForm.IsChanged Or DictionaryAddIn.RtvShippingMultiUserForm.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.RtvShippingMultiUserForm.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.RtvShippingMultiUserForm.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.RtvShippingMultiUserForm.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.RtvCloseForm.IsChanged Or DictionaryAddIn.RtvCloseForm.IsOpen Then
                dtForms.Rows.Add(New Object() {DictionaryAddIn.RtvCloseForm.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.RtvCloseForm.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.RtvCloseForm.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.cb4c9c3e2b0cf40d3a837104233942ab2.IsChanged Or DictionaryAddIn.cb4c9c3e2b0cf40d3a837104233942ab2.IsOpen Then
                dtForms.Rows.Add(New Object() {DictionaryAddIn.cb4c9c3e2b0cf40d3a837104233942ab2.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.cb4c9c3e2b0cf40d3a837104233942ab2.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.cb4c9c3e2b0cf40d3a837104233942ab2.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c74e876ab19ae9644158037322e98c3f7.IsChanged Or DictionaryAddIn.c74e876ab19ae9644158037322e98c3f7.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c74e876ab19ae9644158037322e98c3f7.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c74e876ab19ae9644158037322e98c3f7.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c74e876ab19ae9644158037322e98c3f7.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c5a80d821f7ee6f9f4674f8e14388e704.IsChanged Or DictionaryAddIn.c5a80d821f7ee6f9f4674f8e14388e704.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c5a80d821f7ee6f9f4674f8e14388e704.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c5a80d821f7ee6f9f4674f8e14388e704.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c5a80d821f7ee6f9f4674f8e14388e704.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.cf0f16d3e1e79fb13a613d7c31163b808.IsChanged Or DictionaryAddIn.cf0f16d3e1e79fb13a613d7c31163b808.IsOpen Then
                dtForms.Rows.Add(New Object() {DictionaryAddIn.cf0f16d3e1e79fb13a613d7c31163b808.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.cf0f16d3e1e79fb13a613d7c31163b808.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.cf0f16d3e1e79fb13a613d7c31163b808.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c172857f6efa72516aaa984f8f035c6d4.IsChanged Or DictionaryAddIn.c172857f6efa72516aaa984f8f035c6d4.IsOpen Then
                dtForms.Rows.Add(New Object() {DictionaryAddIn.c172857f6efa72516aaa984f8f035c6d4.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c172857f6efa72516aaa984f8f035c6d4.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c172857f6efa72516aaa984f8f035c6d4.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c09c4ff05c451af9063bb6c916338f285.IsChanged Or DictionaryAddIn.c09c4ff05c451af9063bb6c916338f285.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c09c4ff05c451af9063bb6c916338f285.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c09c4ff05c451af9063bb6c916338f285.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c09c4ff05c451af9063bb6c916338f285.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.cc2da2927eba7cd18027399fa3f491fc9.IsChanged Or DictionaryAddIn.cc2da2927eba7cd18027399fa3f491fc9.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.cc2da2927eba7cd18027399fa3f491fc9.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.cc2da2927eba7cd18027399fa3f491fc9.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.cc2da2927eba7cd18027399fa3f491fc9.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c032ccefb620cc17bdc6a26cad9c25705.IsChanged Or DictionaryAddIn.c032ccefb620cc17bdc6a26cad9c25705.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c032ccefb620cc17bdc6a26cad9c25705.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c032ccefb620cc17bdc6a26cad9c25705.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c032ccefb620cc17bdc6a26cad9c25705.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c7995b2f91d9f45b20ce8529eb556e09d.IsChanged Or DictionaryAddIn.c7995b2f91d9f45b20ce8529eb556e09d.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c7995b2f91d9f45b20ce8529eb556e09d.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c7995b2f91d9f45b20ce8529eb556e09d.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c7995b2f91d9f45b20ce8529eb556e09d.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.cab54c839bbaf9628a10a07d8d320e231.IsChanged Or DictionaryAddIn.cab54c839bbaf9628a10a07d8d320e231.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.cab54c839bbaf9628a10a07d8d320e231.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.cab54c839bbaf9628a10a07d8d320e231.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.cab54c839bbaf9628a10a07d8d320e231.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c6a4fe62c24fc7ef8b9ce8a70b1338172.IsChanged Or DictionaryAddIn.c6a4fe62c24fc7ef8b9ce8a70b1338172.IsOpen Then
                dtForms.Rows.Add(New Object() {DictionaryAddIn.c6a4fe62c24fc7ef8b9ce8a70b1338172.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c6a4fe62c24fc7ef8b9ce8a70b1338172.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c6a4fe62c24fc7ef8b9ce8a70b1338172.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.cd35ad4d66dd5d0b94cb794152c3b9a81.IsChanged Or DictionaryAddIn.cd35ad4d66dd5d0b94cb794152c3b9a81.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.cd35ad4d66dd5d0b94cb794152c3b9a81.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.cd35ad4d66dd5d0b94cb794152c3b9a81.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.cd35ad4d66dd5d0b94cb794152c3b9a81.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c99ce5856eb702e12cce03c7adac7e7ca.IsChanged Or DictionaryAddIn.c99ce5856eb702e12cce03c7adac7e7ca.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c99ce5856eb702e12cce03c7adac7e7ca.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c99ce5856eb702e12cce03c7adac7e7ca.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c99ce5856eb702e12cce03c7adac7e7ca.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.ca6882bbbe67da19dbc1001a622325fc2.IsChanged Or DictionaryAddIn.ca6882bbbe67da19dbc1001a622325fc2.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.ca6882bbbe67da19dbc1001a622325fc2.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.ca6882bbbe67da19dbc1001a622325fc2.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.ca6882bbbe67da19dbc1001a622325fc2.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.cf02ba42c60f3e6b8a6c7d5b014ae0fd3.IsChanged Or DictionaryAddIn.cf02ba42c60f3e6b8a6c7d5b014ae0fd3.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.cf02ba42c60f3e6b8a6c7d5b014ae0fd3.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.cf02ba42c60f3e6b8a6c7d5b014ae0fd3.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.cf02ba42c60f3e6b8a6c7d5b014ae0fd3.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c1d2dea705f277d86ea0294fe1b808948.IsChanged Or DictionaryAddIn.c1d2dea705f277d86ea0294fe1b808948.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c1d2dea705f277d86ea0294fe1b808948.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c1d2dea705f277d86ea0294fe1b808948.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c1d2dea705f277d86ea0294fe1b808948.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.cb751e8c807091058895172f55aa50fcf.IsChanged Or DictionaryAddIn.cb751e8c807091058895172f55aa50fcf.IsOpen Then
                dtForms.Rows.Add(New Object() {DictionaryAddIn.cb751e8c807091058895172f55aa50fcf.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.cb751e8c807091058895172f55aa50fcf.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.cb751e8c807091058895172f55aa50fcf.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c264da625b2a95f1f8a80320faadc064d.IsChanged Or DictionaryAddIn.c264da625b2a95f1f8a80320faadc064d.IsOpen Then
                dtForms.Rows.Add(New Object() {DictionaryAddIn.c264da625b2a95f1f8a80320faadc064d.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c264da625b2a95f1f8a80320faadc064d.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c264da625b2a95f1f8a80320faadc064d.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.ce8397efa809d227af74e9a7b39fbd796.IsChanged Or DictionaryAddIn.ce8397efa809d227af74e9a7b39fbd796.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.ce8397efa809d227af74e9a7b39fbd796.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.ce8397efa809d227af74e9a7b39fbd796.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.ce8397efa809d227af74e9a7b39fbd796.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.ServiceEntryForm.IsChanged Or DictionaryAddIn.ServiceEntryForm.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.ServiceEntryForm.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.ServiceEntryForm.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.ServiceEntryForm.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.cd0513e27762d8e51f387127b3c562d5f.IsChanged Or DictionaryAddIn.cd0513e27762d8e51f387127b3c562d5f.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.cd0513e27762d8e51f387127b3c562d5f.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.cd0513e27762d8e51f387127b3c562d5f.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.cd0513e27762d8e51f387127b3c562d5f.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c1d89eaffaec377cd84ffce8100cf8643.IsChanged Or DictionaryAddIn.c1d89eaffaec377cd84ffce8100cf8643.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c1d89eaffaec377cd84ffce8100cf8643.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c1d89eaffaec377cd84ffce8100cf8643.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c1d89eaffaec377cd84ffce8100cf8643.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.cd39488adbc686e2b42125e1f35963840.IsChanged Or DictionaryAddIn.cd39488adbc686e2b42125e1f35963840.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.cd39488adbc686e2b42125e1f35963840.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.cd39488adbc686e2b42125e1f35963840.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.cd39488adbc686e2b42125e1f35963840.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.cdea6fe6315699ab7dd879c5a6f4b07f5.IsChanged Or DictionaryAddIn.cdea6fe6315699ab7dd879c5a6f4b07f5.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.cdea6fe6315699ab7dd879c5a6f4b07f5.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.cdea6fe6315699ab7dd879c5a6f4b07f5.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.cdea6fe6315699ab7dd879c5a6f4b07f5.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.cadc5fc0f57456df07b876c32730f6627.IsChanged Or DictionaryAddIn.cadc5fc0f57456df07b876c32730f6627.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.cadc5fc0f57456df07b876c32730f6627.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.cadc5fc0f57456df07b876c32730f6627.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.cadc5fc0f57456df07b876c32730f6627.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c43db9a747335b7e6fbe0e5ebdd71a26d.IsChanged Or DictionaryAddIn.c43db9a747335b7e6fbe0e5ebdd71a26d.IsOpen Then
                dtForms.Rows.Add(New Object() {DictionaryAddIn.c43db9a747335b7e6fbe0e5ebdd71a26d.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c43db9a747335b7e6fbe0e5ebdd71a26d.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c43db9a747335b7e6fbe0e5ebdd71a26d.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c57c8022bcec6071f25692eea64bc23fc.IsChanged Or DictionaryAddIn.c57c8022bcec6071f25692eea64bc23fc.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c57c8022bcec6071f25692eea64bc23fc.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c57c8022bcec6071f25692eea64bc23fc.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c57c8022bcec6071f25692eea64bc23fc.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c51db8da14a138e6e8d074be4f7626e98.IsChanged Or DictionaryAddIn.c51db8da14a138e6e8d074be4f7626e98.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c51db8da14a138e6e8d074be4f7626e98.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c51db8da14a138e6e8d074be4f7626e98.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c51db8da14a138e6e8d074be4f7626e98.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            If DictionaryAddIn.c2d643ec60eeb72fd7edbc92c34783b32.IsChanged Or DictionaryAddIn.c2d643ec60eeb72fd7edbc92c34783b32.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c2d643ec60eeb72fd7edbc92c34783b32.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c2d643ec60eeb72fd7edbc92c34783b32.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c2d643ec60eeb72fd7edbc92c34783b32.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            ' This is the last form handled by the changed-or-open rule. The forms checked after
            ' it are treated differently and never become rows in the table.
            If DictionaryAddIn.c08d95933f0d8e15a91ea48aed9ad1864.IsChanged Or DictionaryAddIn.c08d95933f0d8e15a91ea48aed9ad1864.IsOpen Then
                Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {DictionaryAddIn.c08d95933f0d8e15a91ea48aed9ad1864.ToString.Replace(StringTable.ReadString(844121), ""), IIf(DictionaryAddIn.c08d95933f0d8e15a91ea48aed9ad1864.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.c08d95933f0d8e15a91ea48aed9ad1864.IsOpen, StringTable.ReadString(835553), ""))})
            End If

            ' These five forms are never added to the table. For a changed form, its ToString is
            ' used without the 844121 removal and the 16995 separator is appended to changedForms;
            ' an unchanged form is closed at once. Example: if only the first and third of the
            ' five are changed, changedForms becomes the first name, separator, the third name,
            ' separator, and the other three are closed.
            If DictionaryAddIn.c4a03601aa9bf3533812be6ed3e1a6188.IsChanged Then
                changedForms += DictionaryAddIn.c4a03601aa9bf3533812be6ed3e1a6188.ToString() + StringTable.ReadString(16995)
            Else
                ' Close runs on every unchanged form of this group, open or not, since no IsOpen
                ' test guards it.
                DictionaryAddIn.c4a03601aa9bf3533812be6ed3e1a6188.Close()
            End If

            ' Each of the five checks is independent: closing one form does not stop the next from
            ' being tested unless Close throws. Their order only affects the order of names inside
            ' changedForms.
            If DictionaryAddIn.cdf85a7b97f97aa237e75069bf30697ad.IsChanged Then
                changedForms += DictionaryAddIn.cdf85a7b97f97aa237e75069bf30697ad.ToString() + StringTable.ReadString(16995)
            Else
                DictionaryAddIn.cdf85a7b97f97aa237e75069bf30697ad.Close()
            End If

            If DictionaryAddIn.c9867ed97bb2aedcfe250c080f11091d3.IsChanged Then
                changedForms += DictionaryAddIn.c9867ed97bb2aedcfe250c080f11091d3.ToString() + StringTable.ReadString(16995)
            Else
                DictionaryAddIn.c9867ed97bb2aedcfe250c080f11091d3.Close()
            End If

            If DictionaryAddIn.c3290a61f98725c912ba9d79559ba0bec.IsChanged Then
                changedForms += DictionaryAddIn.c3290a61f98725c912ba9d79559ba0bec.ToString() + StringTable.ReadString(16995)
            Else
                DictionaryAddIn.c3290a61f98725c912ba9d79559ba0bec.Close()
            End If

            ' After this group, changedForms holds names from these five checks only. The table
            ' rows built above are not touched by it.
            If DictionaryAddIn.c099edc868e5d7d6d56c563fedaa2887b.IsChanged Then
                changedForms += DictionaryAddIn.c099edc868e5d7d6d56c563fedaa2887b.ToString() + StringTable.ReadString(16995)
            Else
                DictionaryAddIn.c099edc868e5d7d6d56c563fedaa2887b.Close()
            End If

            ' Each optional step is gated by a DictionaryAddIn flag and receives the same
            ' DataTable object. Since DataTable is a reference type, any rows the helper adds or
            ' edits appear in the table this method returns.
            If DictionaryAddIn.AnalyticalAccountingEnabled Then
                Dim result As Boolean = ReportUnsavedForms(dtForms)
            End If

            ' The helpers run one after another in this fixed order, so a later helper sees any
            ' rows an earlier one added. An exception from any of them skips the remaining helpers
            ' and the later steps.
            If DictionaryAddIn.CustomerNotesEnabled Then
                Dim result As Boolean = CloseUnchangedMainForm(dtForms)
            End If

            ' When a flag is False its call is skipped entirely, and the table passes on to the
            ' next check as it was. With every flag False, this whole section leaves the table
            ' unchanged.
            If DictionaryAddIn.FieldServiceEnabled Then
                CloseUnchangedDetailForms(dtForms)
            End If

            If DictionaryAddIn.FixedAssetsEnabled Then
                Dim result As Boolean = CloseUnchangedSummaryForms(dtForms)
            End If

            ' These flags are read each time the method runs and nothing is cached between calls.
            ' Turning a feature on or off takes effect the next time this table is built.
            If DictionaryAddIn.c1b97d7275e218b01ce446aeb5f6c15d1 Then
                Dim result As Boolean = AddFormStatusRows(dtForms)
            End If

            If DictionaryAddIn.cdacec463baf493ebf51212367bbd5e8e Then
                Dim result As Boolean = CloseUnchangedForms(dtForms)
            End If

            If DictionaryAddIn.c13cc720c29cb8e5d985d73976d04f03c Then
                Dim result As Boolean = CloseUnchangedSearchForms(dtForms)
            End If

            ' PrePaymentEnabled is the last flag checked. Its helper runs after all the others and
            ' before the Application.OpenForms scan, so rows added by that scan are not visible to
            ' any helper.
            If DictionaryAddIn.PrePaymentEnabled Then
                CloseSingleUnchangedForm(dtForms)
            End If

            ' Application.OpenForms lists the forms currently open in the WinForms application.
            ' Only the table is modified inside this loop, never the collection itself, so the
            ' enumeration is not disturbed.
            For Each mForm As Object In Application.OpenForms
                ' Form.ToString returns the form's type name followed by its Text caption, so the
                ' match on the text for id 844226 can hit either part. String.Contains compares
                ' ordinally and case-sensitively.
                If mForm.ToString.Contains(StringTable.ReadString(844226)) Then
                    ' The name is the text for id 844253 followed by a property of the form
                    ' fetched late-bound through CallByName, using the text for id 793020 as the
                    ' property name. The status is always the text for 835553, with no check for
                    ' changes. A form lacking that property makes CallByName throw, and a property
                    ' value of Nothing makes ToString throw; either way the build ends in the
                    ' Catch.
                    Dim drFORM As DataRow = dtForms.Rows.Add(New Object() {StringTable.ReadString(844253) + CallByName(mForm, StringTable.ReadString(793020), CallType.Get).ToString, StringTable.ReadString(835553)})
                End If
            Next

            ' The loop variable is typed as Object, so drFORM(0) is a late-bound default-property
            ' access that needs Option Strict Off. This pass covers every row, whether it came
            ' from the fixed checks, a helper or the OpenForms scan.
            For Each drFORM As Object In dtForms.Rows
                ' Column 0 is replaced with the result of LookupSettingValue. Its arguments are
                ' the current name with every occurrence of the text for id 844262 removed, that
                ' text itself, and the same stripped name again. Example: a cell holding Abc
                ' followed by that text passes Abc as both the first and third arguments. Only the
                ' name column changes; statuses stay as set.
                drFORM(0) = LookupSettingValue(drFORM(0).ToString.Replace(StringTable.ReadString(844262), ""), StringTable.ReadString(844262), drFORM(0).ToString.Replace(StringTable.ReadString(844262), ""))
            Next
        Catch ex As Exception
            ' On any exception, ShowMessage displays the text for id 844271 followed by
            ' ex.Message. It is also given the text for 844342, zeros, an empty string, Color.Red
            ' and the text for 12546. The exception is not rethrown, so the method still returns
            ' normally afterwards.
            Dim shown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(844271) & ex.Message, StringTable.ReadString(844342), 0, 0, "", Color.Red, StringTable.ReadString(12546))
        End Try
        ' The table is returned on both the normal and the error path. After an error it holds
        ' only the rows added before the failure, and if the failure came before the final loop,
        ' those names have not been passed through LookupSettingValue.
        Return dtForms
    End Function

End Class
End Namespace
