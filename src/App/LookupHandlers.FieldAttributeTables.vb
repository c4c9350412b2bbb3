' Shows one message box whose text comes from a small key-to-array map, then fills ten per-field
' attribute tables. Every key and value is read through StringTable.ReadString by numeric id, so
' the actual text exists only at run time. MessageBox.Show is modal and runs before any table is
' filled, so the tables are built only after the user closes the box. Every field key used in the
' other nine tables is also a key in obj_field_labels, and each field's label is added before its
' other attributes. Two entries are written twice, first with Add and then through the indexer, so
' the second value is the one that remains.
Imports System.ServiceModel
Imports Microsoft.Dexterity.Bridge
Namespace App
    Partial Friend Class LookupHandlers

        ''' <summary>
        ''' Shared, so it runs without a LookupHandlers instance, and each call rebuilds every table
        ''' from the string table.
        ''' </summary>
        Public Shared Sub ShowNotice()

            ' Maps one key to a three-element string array. Only index 1 of that array is read
            ' below, to supply the message text.
            Dim obj_map_column_value As New Dictionary(Of String, String())

            ' Every id used as a key in the tables declared below also appears as a key here, so
            ' this table holds the full set of field keys.
            Dim obj_field_labels As New Dictionary(Of String, String)
            Dim obj_field_tooltips As New Dictionary(Of String, String)
            ' This table and those that follow hold optional attributes: a field has an entry only
            ' where one is added for it. A lookup here must allow for a missing key, because the
            ' Dictionary indexer throws KeyNotFoundException and TryGetValue does not.
            Dim obj_field_ImgKeys As New Dictionary(Of String, String)
            Dim obj_field_RndLength As New Dictionary(Of String, String)
            Dim obj_field_ToolTipHead As New Dictionary(Of String, String)
            ' Only four fields get an entry here: the ones keyed by ids 104183, 105302, 105372 and
            ' 105418.
            Dim obj_field_RelationTable As New Dictionary(Of String, String)
            Dim obj_field_ImgActionKeys As New Dictionary(Of String, String)
            Dim obj_field_RelationCol As New Dictionary(Of String, String)
            ' RelationQueryFrm and RelationQueryTo are filled for different fields, and no field
            ' appears in both.
            Dim obj_field_RelationQueryFrm As New Dictionary(Of String, String)
            Dim obj_field_RelationQueryTo As New Dictionary(Of String, String)

            ' The three value ids are the same ones later used as label, tooltip and image key for
            ' the field keyed by id 105372. Changing the string behind 787290 therefore changes
            ' both this message and those tooltips.
            obj_map_column_value.Add(StringTable.ReadString(842105), New String() {StringTable.ReadString(787275), StringTable.ReadString(787290), StringTable.ReadString(787107)})

            ' The key is read from the string table a second time rather than reused, so this
            ' lookup relies on ReadString returning the same text for the same id; otherwise Item
            ' throws KeyNotFoundException. Index 1 selects the middle of the three strings.
            Dim result_message As DialogResult = MessageBox.Show(obj_map_column_value.Item(StringTable.ReadString(842105))(1))

            ' Dictionary.Add throws ArgumentException when the key is already present. If two
            ' different ids ever read to the same text, the method stops at the second Add and no
            ' later entries are made; this holds for every Add below.
            obj_field_labels.Add(StringTable.ReadString(842116), StringTable.ReadString(788076))
            obj_field_tooltips.Add(StringTable.ReadString(842116), StringTable.ReadString(788093))
            ' Id 787107 is the label for this field and the next four label entries. Values may
            ' repeat freely; only keys must be unique within a table.
            obj_field_labels.Add(StringTable.ReadString(842159), StringTable.ReadString(787107))
            obj_field_labels.Add(StringTable.ReadString(101130), StringTable.ReadString(786901))
            obj_field_labels.Add(StringTable.ReadString(101167), StringTable.ReadString(787107))
            obj_field_tooltips.Add(StringTable.ReadString(101167), StringTable.ReadString(786958))
            obj_field_labels.Add(StringTable.ReadString(101241), StringTable.ReadString(787107))
            obj_field_labels.Add(StringTable.ReadString(101280), StringTable.ReadString(787107))
            obj_field_tooltips.Add(StringTable.ReadString(101280), StringTable.ReadString(787124))
            obj_field_labels.Add(StringTable.ReadString(101317), StringTable.ReadString(787107))
            obj_field_labels.Add(StringTable.ReadString(101411), StringTable.ReadString(787492))
            ' The next four fields, from id 101522 to 101665, share label id 787209; only the
            ' first two get tooltips.
            obj_field_labels.Add(StringTable.ReadString(101522), StringTable.ReadString(787209))
            obj_field_tooltips.Add(StringTable.ReadString(101522), StringTable.ReadString(787954))
            obj_field_labels.Add(StringTable.ReadString(101571), StringTable.ReadString(787209))
            obj_field_tooltips.Add(StringTable.ReadString(101571), StringTable.ReadString(787935))
            obj_field_labels.Add(StringTable.ReadString(101624), StringTable.ReadString(787209))
            obj_field_labels.Add(StringTable.ReadString(101665), StringTable.ReadString(787209))
            obj_field_labels.Add(StringTable.ReadString(102004), StringTable.ReadString(787999))
            obj_field_labels.Add(StringTable.ReadString(102072), StringTable.ReadString(788034))
            obj_field_tooltips.Add(StringTable.ReadString(102072), StringTable.ReadString(788049))
            ' This label is added here and replaced two lines down.
            obj_field_labels.Add(StringTable.ReadString(102132), StringTable.ReadString(786916))
            obj_field_tooltips.Add(StringTable.ReadString(102132), StringTable.ReadString(786939))
            ' The indexer assignment overwrites the label just added, so this field ends with the
            ' text of id 786958, the same id used as a tooltip for 101167 and 105820. The Add must
            ' stay first: run the other way round, the indexer would create the key and the Add
            ' would then throw.
            obj_field_labels(StringTable.ReadString(102132)) = StringTable.ReadString(786958)
            ' This field gets label, tooltip, image key, RndLength, ToolTipHead, image action and
            ' relation column, but no RelationTable or query entries.
            obj_field_labels.Add(StringTable.ReadString(102202), StringTable.ReadString(788213))
            obj_field_tooltips.Add(StringTable.ReadString(102202), StringTable.ReadString(788230))
            obj_field_ImgKeys.Add(StringTable.ReadString(102202), StringTable.ReadString(787141))
            obj_field_RndLength.Add(StringTable.ReadString(102202), StringTable.ReadString(787124))
            obj_field_ToolTipHead.Add(StringTable.ReadString(102202), StringTable.ReadString(787307))
            obj_field_ImgActionKeys.Add(StringTable.ReadString(102202), StringTable.ReadString(13393))
            obj_field_RelationCol.Add(StringTable.ReadString(102202), StringTable.ReadString(842194))
            ' Three fields share label id 787124, and only the last of them gets a tooltip.
            obj_field_labels.Add(StringTable.ReadString(102810), StringTable.ReadString(787124))
            obj_field_labels.Add(StringTable.ReadString(102841), StringTable.ReadString(787124))
            obj_field_labels.Add(StringTable.ReadString(102917), StringTable.ReadString(787124))
            obj_field_tooltips.Add(StringTable.ReadString(102917), StringTable.ReadString(787141))
            ' This field and the next one (id 102446) receive identical value ids in all six of
            ' their tables, so both read back the same attributes.
            obj_field_labels.Add(StringTable.ReadString(102293), StringTable.ReadString(787836))
            obj_field_tooltips.Add(StringTable.ReadString(102293), StringTable.ReadString(787819))
            obj_field_ImgKeys.Add(StringTable.ReadString(102293), StringTable.ReadString(787124))
            obj_field_RndLength.Add(StringTable.ReadString(102293), StringTable.ReadString(787853))
            obj_field_ImgActionKeys.Add(StringTable.ReadString(102293), StringTable.ReadString(13390))
            obj_field_RelationCol.Add(StringTable.ReadString(102293), StringTable.ReadString(842203))
            obj_field_labels.Add(StringTable.ReadString(102446), StringTable.ReadString(787836))
            obj_field_tooltips.Add(StringTable.ReadString(102446), StringTable.ReadString(787819))
            obj_field_ImgKeys.Add(StringTable.ReadString(102446), StringTable.ReadString(787124))
            obj_field_RndLength.Add(StringTable.ReadString(102446), StringTable.ReadString(787853))
            obj_field_ImgActionKeys.Add(StringTable.ReadString(102446), StringTable.ReadString(13390))
            obj_field_RelationCol.Add(StringTable.ReadString(102446), StringTable.ReadString(842203))
            ' The value ids here match the field keyed by id 105746, table for table.
            obj_field_labels.Add(StringTable.ReadString(103309), StringTable.ReadString(786975))
            obj_field_tooltips.Add(StringTable.ReadString(103309), StringTable.ReadString(786992))
            obj_field_ImgKeys.Add(StringTable.ReadString(103309), StringTable.ReadString(787007))
            obj_field_ImgActionKeys.Add(StringTable.ReadString(103309), StringTable.ReadString(13387))
            obj_field_RelationCol.Add(StringTable.ReadString(103309), StringTable.ReadString(842212))
            obj_field_labels.Add(StringTable.ReadString(103571), StringTable.ReadString(787443))
            obj_field_tooltips.Add(StringTable.ReadString(103571), StringTable.ReadString(787458))
            obj_field_ImgKeys.Add(StringTable.ReadString(103571), StringTable.ReadString(787192))
            obj_field_labels.Add(StringTable.ReadString(103612), StringTable.ReadString(787443))
            obj_field_tooltips.Add(StringTable.ReadString(103612), StringTable.ReadString(787475))
            obj_field_ImgKeys.Add(StringTable.ReadString(103612), StringTable.ReadString(106183))
            obj_field_RndLength.Add(StringTable.ReadString(103612), StringTable.ReadString(787058))
            obj_field_ImgActionKeys.Add(StringTable.ReadString(103612), StringTable.ReadString(13390))
            obj_field_RelationCol.Add(StringTable.ReadString(103612), StringTable.ReadString(842293))
            obj_field_labels.Add(StringTable.ReadString(103679), StringTable.ReadString(787443))
            obj_field_tooltips.Add(StringTable.ReadString(103679), StringTable.ReadString(787458))
            ' Id 106183 serves as a tooltip here but as the image key of the field keyed by id
            ' 103612; an id's role depends only on which table it is added to.
            obj_field_labels.Add(StringTable.ReadString(104044), StringTable.ReadString(787595))
            obj_field_tooltips.Add(StringTable.ReadString(104044), StringTable.ReadString(106183))
            obj_field_ImgKeys.Add(StringTable.ReadString(104044), StringTable.ReadString(787629))
            obj_field_ImgActionKeys.Add(StringTable.ReadString(104044), StringTable.ReadString(13387))
            obj_field_RelationCol.Add(StringTable.ReadString(104044), StringTable.ReadString(842320))
            ' Unlike every other field with an image action, this one reads its action from id
            ' 842347. All the others use one of 13384, 13387, 13390 or 13393.
            obj_field_labels.Add(StringTable.ReadString(104183), StringTable.ReadString(787595))
            obj_field_tooltips.Add(StringTable.ReadString(104183), StringTable.ReadString(787192))
            obj_field_ImgKeys.Add(StringTable.ReadString(104183), StringTable.ReadString(787124))
            obj_field_RndLength.Add(StringTable.ReadString(104183), StringTable.ReadString(787578))
            obj_field_ToolTipHead.Add(StringTable.ReadString(104183), StringTable.ReadString(787646))
            obj_field_RelationTable.Add(StringTable.ReadString(104183), StringTable.ReadString(787612))
            obj_field_ImgActionKeys.Add(StringTable.ReadString(104183), StringTable.ReadString(842347))
            obj_field_RelationCol.Add(StringTable.ReadString(104183), StringTable.ReadString(842203))
            obj_field_labels.Add(StringTable.ReadString(104457), StringTable.ReadString(787578))
            obj_field_tooltips.Add(StringTable.ReadString(104457), StringTable.ReadString(787192))
            obj_field_ImgKeys.Add(StringTable.ReadString(104457), StringTable.ReadString(787124))
            ' This RndLength value is replaced on the next line.
            obj_field_RndLength.Add(StringTable.ReadString(104457), StringTable.ReadString(787550))
            ' Overwrites the RndLength entry added just above, so the field keyed by id 104457
            ' ends with the text of id 787571. As before, the Add has to come first or it would
            ' throw on the key the indexer created.
            obj_field_RndLength(StringTable.ReadString(104457)) = StringTable.ReadString(787571)
            obj_field_ImgActionKeys.Add(StringTable.ReadString(104457), StringTable.ReadString(13393))
            obj_field_RelationCol.Add(StringTable.ReadString(104457), StringTable.ReadString(842203))
            obj_field_labels.Add(StringTable.ReadString(104589), StringTable.ReadString(787595))
            obj_field_tooltips.Add(StringTable.ReadString(104589), StringTable.ReadString(787192))
            obj_field_ImgKeys.Add(StringTable.ReadString(104589), StringTable.ReadString(787124))
            obj_field_RndLength.Add(StringTable.ReadString(104589), StringTable.ReadString(787612))
            obj_field_ImgActionKeys.Add(StringTable.ReadString(104589), StringTable.ReadString(13390))
            obj_field_RelationCol.Add(StringTable.ReadString(104589), StringTable.ReadString(842203))
            obj_field_labels.Add(StringTable.ReadString(104780), StringTable.ReadString(787595))
            obj_field_tooltips.Add(StringTable.ReadString(104780), StringTable.ReadString(787612))
            obj_field_ImgKeys.Add(StringTable.ReadString(104780), StringTable.ReadString(787124))
            obj_field_RndLength.Add(StringTable.ReadString(104780), StringTable.ReadString(787341))
            obj_field_ToolTipHead.Add(StringTable.ReadString(104780), StringTable.ReadString(787358))
            obj_field_ImgActionKeys.Add(StringTable.ReadString(104780), StringTable.ReadString(13393))
            obj_field_RelationCol.Add(StringTable.ReadString(104780), StringTable.ReadString(842194))
            obj_field_labels.Add(StringTable.ReadString(104813), StringTable.ReadString(788158))
            obj_field_tooltips.Add(StringTable.ReadString(104813), StringTable.ReadString(787107))
            obj_field_ImgKeys.Add(StringTable.ReadString(104813), StringTable.ReadString(787124))
            obj_field_ImgActionKeys.Add(StringTable.ReadString(104813), StringTable.ReadString(13387))
            obj_field_RelationCol.Add(StringTable.ReadString(104813), StringTable.ReadString(842203))
            obj_field_labels.Add(StringTable.ReadString(105273), StringTable.ReadString(787241))
            obj_field_labels.Add(StringTable.ReadString(104408), StringTable.ReadString(787226))
            ' Fills eight tables, everything except the two query tables. Its relation column
            ' comes from id 842350, which no other field uses.
            obj_field_labels.Add(StringTable.ReadString(105302), StringTable.ReadString(787275))
            obj_field_tooltips.Add(StringTable.ReadString(105302), StringTable.ReadString(787290))
            obj_field_ImgKeys.Add(StringTable.ReadString(105302), StringTable.ReadString(787124))
            obj_field_RndLength.Add(StringTable.ReadString(105302), StringTable.ReadString(787307))
            obj_field_ToolTipHead.Add(StringTable.ReadString(105302), StringTable.ReadString(787341))
            obj_field_RelationTable.Add(StringTable.ReadString(105302), StringTable.ReadString(787358))
            obj_field_ImgActionKeys.Add(StringTable.ReadString(105302), StringTable.ReadString(13390))
            obj_field_RelationCol.Add(StringTable.ReadString(105302), StringTable.ReadString(842350))
            obj_field_labels.Add(StringTable.ReadString(105335), StringTable.ReadString(787258))
            ' This field and the next one (id 105418) use identical value ids in nine tables. They
            ' are the only fields with a RelationQueryFrm entry, and both entries read id 842359.
            obj_field_labels.Add(StringTable.ReadString(105372), StringTable.ReadString(787275))
            obj_field_tooltips.Add(StringTable.ReadString(105372), StringTable.ReadString(787290))
            obj_field_ImgKeys.Add(StringTable.ReadString(105372), StringTable.ReadString(787107))
            obj_field_RndLength.Add(StringTable.ReadString(105372), StringTable.ReadString(787124))
            obj_field_ToolTipHead.Add(StringTable.ReadString(105372), StringTable.ReadString(787307))
            obj_field_RelationTable.Add(StringTable.ReadString(105372), StringTable.ReadString(787324))
            obj_field_ImgActionKeys.Add(StringTable.ReadString(105372), StringTable.ReadString(13393))
            obj_field_RelationCol.Add(StringTable.ReadString(105372), StringTable.ReadString(842194))
            obj_field_RelationQueryFrm.Add(StringTable.ReadString(105372), StringTable.ReadString(842359))
            obj_field_labels.Add(StringTable.ReadString(105418), StringTable.ReadString(787275))
            obj_field_tooltips.Add(StringTable.ReadString(105418), StringTable.ReadString(787290))
            obj_field_ImgKeys.Add(StringTable.ReadString(105418), StringTable.ReadString(787107))
            obj_field_RndLength.Add(StringTable.ReadString(105418), StringTable.ReadString(787124))
            obj_field_ToolTipHead.Add(StringTable.ReadString(105418), StringTable.ReadString(787307))
            obj_field_RelationTable.Add(StringTable.ReadString(105418), StringTable.ReadString(787324))
            obj_field_ImgActionKeys.Add(StringTable.ReadString(105418), StringTable.ReadString(13393))
            obj_field_RelationCol.Add(StringTable.ReadString(105418), StringTable.ReadString(842194))
            obj_field_RelationQueryFrm.Add(StringTable.ReadString(105418), StringTable.ReadString(842359))
            ' The only field that has an image action but no image key; its relation column id
            ' 842456 is also unique to it.
            obj_field_labels.Add(StringTable.ReadString(105540), StringTable.ReadString(787141))
            obj_field_tooltips.Add(StringTable.ReadString(105540), StringTable.ReadString(787812))
            obj_field_ImgActionKeys.Add(StringTable.ReadString(105540), StringTable.ReadString(13384))
            obj_field_RelationCol.Add(StringTable.ReadString(105540), StringTable.ReadString(842456))
            obj_field_labels.Add(StringTable.ReadString(105565), StringTable.ReadString(787141))
            ' This field and the one keyed by id 105787 have only a label and a RelationQueryTo
            ' entry, both query values reading id 39355.
            obj_field_labels.Add(StringTable.ReadString(105713), StringTable.ReadString(787969))
            obj_field_RelationQueryTo.Add(StringTable.ReadString(105713), StringTable.ReadString(39355))
            ' Repeats the value ids of the field keyed by id 103309 in the same five tables.
            obj_field_labels.Add(StringTable.ReadString(105746), StringTable.ReadString(786975))
            obj_field_tooltips.Add(StringTable.ReadString(105746), StringTable.ReadString(786992))
            obj_field_ImgKeys.Add(StringTable.ReadString(105746), StringTable.ReadString(787007))
            obj_field_ImgActionKeys.Add(StringTable.ReadString(105746), StringTable.ReadString(13387))
            obj_field_RelationCol.Add(StringTable.ReadString(105746), StringTable.ReadString(842212))
            obj_field_labels.Add(StringTable.ReadString(105787), StringTable.ReadString(787986))
            obj_field_RelationQueryTo.Add(StringTable.ReadString(105787), StringTable.ReadString(39355))
            ' The last three fields share label id 787192, and only the first also gets a tooltip.
            ' A lookup in any other table for these keys finds no entry.
            obj_field_labels.Add(StringTable.ReadString(105820), StringTable.ReadString(787192))
            obj_field_tooltips.Add(StringTable.ReadString(105820), StringTable.ReadString(786958))
            obj_field_labels.Add(StringTable.ReadString(105855), StringTable.ReadString(787192))
            obj_field_labels.Add(StringTable.ReadString(105890), StringTable.ReadString(787192))

        End Sub
    End Class

End Namespace
