Namespace App
Partial Class ConfigForm
    Inherits Form

    ''' <summary>
    ''' Builds the fixed module tree. Each bold top-level node is a module, its children are section
    ''' nodes keyed by StringTable entries, and their children are screen nodes whose key and text
    ''' are the same DictionaryAddIn value. Nothing is cleared first, so the tree must start empty;
    ''' a second call appends a second copy of every module.
    ''' </summary>
    Private Sub InitializeTree()

        Try
            ' Set before any node is added. Row height and label width come from the control font,
            ' so a NodeFont larger than this would be clipped; the bold headings below stay at
            ' 8.25pt.
            tvFormConfig.Font = New System.Drawing.Font(StringTable.ReadString(3828367), 10)
            ' This module gets no sections and is not kept in a variable, so later code can reach
            ' it only by key or index.
            tvFormConfig.Nodes.Add(StringTable.ReadString(115540), StringTable.ReadString(115540)).NodeFont = New System.Drawing.Font(StringTable.ReadString(3828367), 8.25!, System.Drawing.FontStyle.Bold)
            ' Name and Text are the same string, so the displayed label doubles as the key used
            ' for later lookups.
            Dim module2Node As TreeNode = tvFormConfig.Nodes.Add(StringTable.ReadString(3811541), StringTable.ReadString(3811541))
            module2Node.NodeFont = New System.Drawing.Font(StringTable.ReadString(3828367), 8.25!, System.Drawing.FontStyle.Bold)
            ' Add returns the node it created, so this chain stores the screen node, not the
            ' section node. That section is reachable only through the screen's Parent.
            Dim module2Screen1Node As TreeNode = module2Node.Nodes.Add(StringTable.ReadString(3828378), StringTable.ReadString(3828378)).Nodes.Add(DictionaryAddIn.Choice42, DictionaryAddIn.Choice42)
            ' Key and text differ here. A lookup by Name needs the first value, while the tree
            ' shows the second.
            Dim module2Screen2Node As TreeNode = module2Node.Nodes.Add(StringTable.ReadString(3828389), StringTable.ReadString(3828400)).Nodes.Add(DictionaryAddIn.Choice44, DictionaryAddIn.Choice44)
            ' The same section keys repeat under every module, so a lookup by key must start from
            ' the module node. tvFormConfig.Nodes(key) searches only the top level, and Find(key,
            ' True) returns the matching section of every module.
            Dim module2Section2Node As TreeNode = module2Node.Nodes.Add(StringTable.ReadString(3828415), StringTable.ReadString(3828415))
            Dim module2Screen3Node As TreeNode = module2Section2Node.Nodes.Add(DictionaryAddIn.MessageKey48, DictionaryAddIn.MessageKey48)
            Dim module2Screen4Node As TreeNode = module2Section2Node.Nodes.Add(DictionaryAddIn.ScreenTitleIndexC, DictionaryAddIn.ScreenTitleIndexC)
            Dim module2Screen5Node As TreeNode = module2Section2Node.Nodes.Add(DictionaryAddIn.Choice05, DictionaryAddIn.Choice05)
            Dim module2Section3Node As TreeNode = module2Node.Nodes.Add(StringTable.ReadString(3828440), StringTable.ReadString(3828440))
            Dim module2Screen6Node As TreeNode = module2Section3Node.Nodes.Add(DictionaryAddIn.Choice03, DictionaryAddIn.Choice03)
            Dim module2Screen7Node As TreeNode = module2Section3Node.Nodes.Add(DictionaryAddIn.Choice04, DictionaryAddIn.Choice04)
            Dim module3Node As TreeNode = tvFormConfig.Nodes.Add(StringTable.ReadString(3827264), StringTable.ReadString(3827264))
            module3Node.NodeFont = New System.Drawing.Font(StringTable.ReadString(3828367), 8.25!, System.Drawing.FontStyle.Bold)
            module3Node.Nodes.Add(StringTable.ReadString(3828378), StringTable.ReadString(3828378)).Nodes.Add(DictionaryAddIn.Choice43, DictionaryAddIn.Choice43)
            Dim module4Node As TreeNode = tvFormConfig.Nodes.Add(StringTable.ReadString(3811581), StringTable.ReadString(3811581))
            module4Node.NodeFont = New System.Drawing.Font(StringTable.ReadString(3828367), 8.25!, System.Drawing.FontStyle.Bold)
            Dim module4Section1Node As TreeNode = module4Node.Nodes.Add(StringTable.ReadString(3828378), StringTable.ReadString(3828378))
            Dim module4Screen1Node As TreeNode = module4Section1Node.Nodes.Add(DictionaryAddIn.MessageKey17, DictionaryAddIn.MessageKey17)
            Dim module4Screen2Node As TreeNode = module4Section1Node.Nodes.Add(DictionaryAddIn.MessageKey18, DictionaryAddIn.MessageKey18)
            Dim module4Screen3Node As TreeNode = module4Section1Node.Nodes.Add(DictionaryAddIn.ScreenTitleSkipBn, DictionaryAddIn.ScreenTitleSkipBn)
            ' This screen is added without a variable, so the stored screens skip it:
            ' module4Screen3Node is Nodes(2) of this section, this node is Nodes(3), and
            ' module4Screen4Node is Nodes(4). Code that walks the section by index sees this node,
            ' but code that uses the variables does not.
            module4Section1Node.Nodes.Add(DictionaryAddIn.MessageKey44, DictionaryAddIn.MessageKey44)
            Dim module4Screen4Node As TreeNode = module4Section1Node.Nodes.Add(DictionaryAddIn.MessageKey45, DictionaryAddIn.MessageKey45)
            Dim module4Screen5Node As TreeNode = module4Section1Node.Nodes.Add(DictionaryAddIn.MessageKey19, DictionaryAddIn.MessageKey19)
            Dim module4Section2Node As TreeNode = module4Node.Nodes.Add(StringTable.ReadString(3828415), StringTable.ReadString(3828415))
            module4Section2Node.Nodes.Add(DictionaryAddIn.MessageKey20, DictionaryAddIn.MessageKey20)
            Dim module4Screen6Node As TreeNode = module4Section2Node.Nodes.Add(DictionaryAddIn.ScreenTitleSkipR, DictionaryAddIn.ScreenTitleSkipR)
            Dim module4Screen7Node As TreeNode = module4Section2Node.Nodes.Add(DictionaryAddIn.ScreenTitleSkipT, DictionaryAddIn.ScreenTitleSkipT)
            Dim module4Screen8Node As TreeNode = module4Section2Node.Nodes.Add(DictionaryAddIn.MessageKey22, DictionaryAddIn.MessageKey22)
            Dim module4Screen9Node As TreeNode = module4Section2Node.Nodes.Add(DictionaryAddIn.ScreenTitleSkipS, DictionaryAddIn.ScreenTitleSkipS)
            Dim module4Screen10Node As TreeNode = module4Section2Node.Nodes.Add(DictionaryAddIn.ScreenTitleSkipU, DictionaryAddIn.ScreenTitleSkipU)
            Dim module4Screen11Node As TreeNode = module4Section2Node.Nodes.Add(DictionaryAddIn.MessageKey12, DictionaryAddIn.MessageKey12)
            Dim module4Section3Node As TreeNode = module4Node.Nodes.Add(StringTable.ReadString(3828440), StringTable.ReadString(3828440))
            Dim module4Screen12Node As TreeNode = module4Section3Node.Nodes.Add(DictionaryAddIn.MessageKey16, DictionaryAddIn.MessageKey16)
            module4Section3Node.Nodes.Add(DictionaryAddIn.ScreenTitleProcB, DictionaryAddIn.ScreenTitleProcB)
            Dim module4Screen13Node As TreeNode = module4Section3Node.Nodes.Add(DictionaryAddIn.ScreenTitleProcC, DictionaryAddIn.ScreenTitleProcC)
            Dim module5Node As TreeNode = tvFormConfig.Nodes.Add(StringTable.ReadString(3811600), StringTable.ReadString(3811600))
            module5Node.NodeFont = New System.Drawing.Font(StringTable.ReadString(3828367), 8.25!, System.Drawing.FontStyle.Bold)
            Dim module5Section1Node As TreeNode = module5Node.Nodes.Add(StringTable.ReadString(3828378), StringTable.ReadString(3828378))
            Dim module5Screen1Node As TreeNode = module5Section1Node.Nodes.Add(DictionaryAddIn.MessageKey10, DictionaryAddIn.MessageKey10)
            Dim module5Screen2Node As TreeNode = module5Section1Node.Nodes.Add(DictionaryAddIn.MessageKey25, DictionaryAddIn.MessageKey25)
            ' Added with no screens, so it shows as a leaf directly under the module.
            module5Node.Nodes.Add(StringTable.ReadString(3828415), StringTable.ReadString(3828415))
            Dim module5Screen3Node As TreeNode = module5Node.Nodes.Add(StringTable.ReadString(3828440), StringTable.ReadString(3828440)).Nodes.Add(DictionaryAddIn.MessageKey09, DictionaryAddIn.MessageKey09)
            Dim module6Node As TreeNode = tvFormConfig.Nodes.Add(StringTable.ReadString(3811560), StringTable.ReadString(3811560))
            module6Node.NodeFont = New System.Drawing.Font(StringTable.ReadString(3828367), 8.25!, System.Drawing.FontStyle.Bold)
            Dim module6Section1Node As TreeNode = module6Node.Nodes.Add(StringTable.ReadString(3828378), StringTable.ReadString(3828378))
            Dim module6Screen1Node As TreeNode = module6Section1Node.Nodes.Add(DictionaryAddIn.MessageKey51, DictionaryAddIn.MessageKey51)
            Dim module6Screen2Node As TreeNode = module6Section1Node.Nodes.Add(DictionaryAddIn.MessageKey49, DictionaryAddIn.MessageKey49)
            Dim module6Section2Node As TreeNode = module6Node.Nodes.Add(StringTable.ReadString(3828415), StringTable.ReadString(3828415))
            module6Section2Node.Nodes.Add(DictionaryAddIn.MessageKey23, DictionaryAddIn.MessageKey23)
            Dim module6Screen3Node As TreeNode = module6Section2Node.Nodes.Add(DictionaryAddIn.MessageKey24, DictionaryAddIn.MessageKey24)
            module6Section2Node.Nodes.Add(DictionaryAddIn.Choice18, DictionaryAddIn.Choice18)
            Dim module6Screen4Node As TreeNode = module6Section2Node.Nodes.Add(DictionaryAddIn.ScreenTitleSkipAq, DictionaryAddIn.ScreenTitleSkipAq)
            module6Section2Node.Nodes.Add(DictionaryAddIn.ScreenTitleSkipAr, DictionaryAddIn.ScreenTitleSkipAr)
            module6Section2Node.Nodes.Add(DictionaryAddIn.MessageKey33, DictionaryAddIn.MessageKey33)
            module6Section2Node.Nodes.Add(DictionaryAddIn.ScreenTitleSkipAt, DictionaryAddIn.ScreenTitleSkipAt)
            Dim module6Screen5Node As TreeNode = module6Section2Node.Nodes.Add(DictionaryAddIn.MessageKey32, DictionaryAddIn.MessageKey32)
            Dim module6Screen6Node As TreeNode = module6Section2Node.Nodes.Add(DictionaryAddIn.MessageKey34, DictionaryAddIn.MessageKey34)
            module6Section2Node.Nodes.Add(DictionaryAddIn.MessageKey35, DictionaryAddIn.MessageKey35)
            Dim module6Screen7Node As TreeNode = module6Section2Node.Nodes.Add(DictionaryAddIn.MessageKey52, DictionaryAddIn.MessageKey52)
            module6Section2Node.Nodes.Add(DictionaryAddIn.ScreenTitleSkipBe, DictionaryAddIn.ScreenTitleSkipBe)
            Dim module6Screen8Node As TreeNode = module6Section2Node.Nodes.Add(DictionaryAddIn.Choice45, DictionaryAddIn.Choice45)
            Dim module6Screen9Node As TreeNode = module6Section2Node.Nodes.Add(DictionaryAddIn.MessageKey36, DictionaryAddIn.MessageKey36)
            Dim module6Screen10Node As TreeNode = module6Section2Node.Nodes.Add(DictionaryAddIn.MessageKey06, DictionaryAddIn.MessageKey06)
            module6Section2Node.Nodes.Add(DictionaryAddIn.MessageKey24, DictionaryAddIn.MessageKey24)
            Dim module6Section3Node As TreeNode = module6Node.Nodes.Add(StringTable.ReadString(3828440), StringTable.ReadString(3828440))
            Dim module6Screen11Node As TreeNode = module6Section3Node.Nodes.Add(DictionaryAddIn.MessageKey50, DictionaryAddIn.MessageKey50)
            module6Section3Node.Nodes.Add(DictionaryAddIn.Choice19, DictionaryAddIn.Choice19)
            Dim module7Node As TreeNode = tvFormConfig.Nodes.Add(StringTable.ReadString(842105), StringTable.ReadString(842105))
            module7Node.NodeFont = New System.Drawing.Font(StringTable.ReadString(3828367), 8.25!, System.Drawing.FontStyle.Bold)
            ' Only the text is set here, so this section has no Name. Unlike the sections of other
            ' modules, it cannot be found by Nodes(key) or Find.
            Dim module7Section1Node As TreeNode = module7Node.Nodes.Add(StringTable.ReadString(3828378))
            Dim module7Screen1Node As TreeNode = module7Section1Node.Nodes.Add(DictionaryAddIn.MessageKey05, DictionaryAddIn.MessageKey05)
            Dim module7Screen2Node As TreeNode = module7Section1Node.Nodes.Add(DictionaryAddIn.MessageKey02, DictionaryAddIn.MessageKey02)
            Dim module7Screen3Node As TreeNode = module7Section1Node.Nodes.Add(DictionaryAddIn.MessageKey04, DictionaryAddIn.MessageKey04)
            Dim module7Screen4Node As TreeNode = module7Section1Node.Nodes.Add(DictionaryAddIn.MessageKey40, DictionaryAddIn.MessageKey40)
            Dim module7Screen5Node As TreeNode = module7Section1Node.Nodes.Add(DictionaryAddIn.MessageKey39, DictionaryAddIn.MessageKey39)
            Dim module7Screen6Node As TreeNode = module7Section1Node.Nodes.Add(DictionaryAddIn.MessageKey41, DictionaryAddIn.MessageKey41)
            Dim module7Section2Node As TreeNode = module7Node.Nodes.Add(StringTable.ReadString(3828415), StringTable.ReadString(3828415))
            Dim module7Screen7Node As TreeNode = module7Section2Node.Nodes.Add(DictionaryAddIn.MessageKey42, DictionaryAddIn.MessageKey42)
            Dim module7Screen8Node As TreeNode = module7Section2Node.Nodes.Add(DictionaryAddIn.Choice50, DictionaryAddIn.Choice50)
            Dim module7Screen9Node As TreeNode = module7Section2Node.Nodes.Add(DictionaryAddIn.Choice14, DictionaryAddIn.Choice14)
            Dim module7Screen10Node As TreeNode = module7Section2Node.Nodes.Add(DictionaryAddIn.Choice16, DictionaryAddIn.Choice16)
            Dim module7Section3Node As TreeNode = module7Node.Nodes.Add(StringTable.ReadString(3828440), StringTable.ReadString(3828440))
            Dim module7Screen11Node As TreeNode = module7Section3Node.Nodes.Add(DictionaryAddIn.MessageKey03, DictionaryAddIn.MessageKey03)
            module7Section3Node.Nodes.Add(DictionaryAddIn.Choice49, DictionaryAddIn.Choice49)
            Dim module8Node As TreeNode = tvFormConfig.Nodes.Add(StringTable.ReadString(3718939), StringTable.ReadString(3718939))
            module8Node.NodeFont = New System.Drawing.Font(StringTable.ReadString(3828367), 8.25!, System.Drawing.FontStyle.Bold)
            ' Only the text is set, so this section has no Name for Nodes(key) or Find to match.
            Dim module8Section1Node As TreeNode = module8Node.Nodes.Add(StringTable.ReadString(3828378))
            Dim module8Screen1Node As TreeNode = module8Section1Node.Nodes.Add(DictionaryAddIn.MessageKey47, DictionaryAddIn.MessageKey47)
            Dim module8Screen2Node As TreeNode = module8Section1Node.Nodes.Add(DictionaryAddIn.ScreenTitleMain, DictionaryAddIn.ScreenTitleMain)
            module8Node.Nodes.Add(StringTable.ReadString(3828415), StringTable.ReadString(3828415))
            module8Node.Nodes.Add(StringTable.ReadString(3828440), StringTable.ReadString(3828440))
            Dim module9Node As TreeNode = tvFormConfig.Nodes.Add(StringTable.ReadString(3827154), StringTable.ReadString(3827154))
            module9Node.NodeFont = New System.Drawing.Font(StringTable.ReadString(3828367), 8.25!, System.Drawing.FontStyle.Bold)
            ' Same chaining as above: the variable holds the screen, and its section is the
            ' screen's Parent.
            Dim module9Screen1Node As TreeNode = module9Node.Nodes.Add(StringTable.ReadString(3828378), StringTable.ReadString(3828378)).Nodes.Add(DictionaryAddIn.Choice06, DictionaryAddIn.Choice06)
            Dim module9Section2Node As TreeNode = module9Node.Nodes.Add(StringTable.ReadString(3828415), StringTable.ReadString(3828415))
            module9Node.Nodes.Add(StringTable.ReadString(3828440), StringTable.ReadString(3828440))
            Dim module10Node As TreeNode = tvFormConfig.Nodes.Add(StringTable.ReadString(88054), StringTable.ReadString(88054))
            module10Node.NodeFont = New System.Drawing.Font(StringTable.ReadString(3828367), 8.25!, System.Drawing.FontStyle.Bold)
            Dim module10Section1Node As TreeNode = module10Node.Nodes.Add(StringTable.ReadString(3828378), StringTable.ReadString(3828378))
            Dim module10Section2Node As TreeNode = module10Node.Nodes.Add(StringTable.ReadString(3828415), StringTable.ReadString(3828415))
            module10Section2Node.Nodes.Add(DictionaryAddIn.Choice48, DictionaryAddIn.Choice48)
            module10Node.Nodes.Add(StringTable.ReadString(3828440), StringTable.ReadString(3828440))
            Dim module11Node As TreeNode = tvFormConfig.Nodes.Add(StringTable.ReadString(3827338), StringTable.ReadString(3827338))
            module11Node.NodeFont = New System.Drawing.Font(StringTable.ReadString(3828367), 8.25!, System.Drawing.FontStyle.Bold)
            Dim module11Section1Node As TreeNode = module11Node.Nodes.Add(StringTable.ReadString(3828378), StringTable.ReadString(3828378))
            Dim module11Section2Node As TreeNode = module11Node.Nodes.Add(StringTable.ReadString(3828415), StringTable.ReadString(3828415))
            Dim module11Screen1Node As TreeNode = module11Section2Node.Nodes.Add(DictionaryAddIn.MessageKey37, DictionaryAddIn.MessageKey37)
            Dim module11Screen2Node As TreeNode = module11Section2Node.Nodes.Add(DictionaryAddIn.MessageKey38, DictionaryAddIn.MessageKey38)
            Dim module11Screen3Node As TreeNode = module11Section2Node.Nodes.Add(DictionaryAddIn.Choice53, DictionaryAddIn.Choice53)
            Dim module11Screen4Node As TreeNode = module11Section2Node.Nodes.Add(DictionaryAddIn.Choice54, DictionaryAddIn.Choice54)
            Dim module11Section3Node As TreeNode = module11Node.Nodes.Add(StringTable.ReadString(3828440), StringTable.ReadString(3828440))
            Dim module12Node As TreeNode = tvFormConfig.Nodes.Add(StringTable.ReadString(3827068), StringTable.ReadString(3827068))
            module12Node.NodeFont = New System.Drawing.Font(StringTable.ReadString(3828367), 8.25!, System.Drawing.FontStyle.Bold)
            Dim module12Section1Node As TreeNode = module12Node.Nodes.Add(StringTable.ReadString(3828378), StringTable.ReadString(3828378))
            Dim module12Screen1Node As TreeNode = module12Section1Node.Nodes.Add(DictionaryAddIn.Choice46, DictionaryAddIn.Choice46)
            Dim module12Screen2Node As TreeNode = module12Section1Node.Nodes.Add(DictionaryAddIn.Choice47, DictionaryAddIn.Choice47)
            ' This section node gets the heading font too, so it displays bold like the module
            ' nodes.
            module12Node.Nodes.Add(StringTable.ReadString(3828415), StringTable.ReadString(3828415)).NodeFont = New System.Drawing.Font(StringTable.ReadString(3828367), 8.25!, System.Drawing.FontStyle.Bold)
            module12Node.Nodes.Add(StringTable.ReadString(3828440), StringTable.ReadString(3828440))
            module12Node.NodeFont = New System.Drawing.Font(StringTable.ReadString(3828367), 8.25!, System.Drawing.FontStyle.Bold)
            Dim module13Node As TreeNode = tvFormConfig.Nodes.Add(StringTable.ReadString(88143), StringTable.ReadString(88143))
            module13Node.NodeFont = New System.Drawing.Font(StringTable.ReadString(3828367), 8.25!, System.Drawing.FontStyle.Bold)
            Dim module13Screen1Node As TreeNode = module13Node.Nodes.Add(StringTable.ReadString(3828378), StringTable.ReadString(3828378)).Nodes.Add(DictionaryAddIn.ScreenTitleSkipAj, DictionaryAddIn.ScreenTitleSkipAj)
            Dim module13Section2Node As TreeNode = module13Node.Nodes.Add(StringTable.ReadString(3828415), StringTable.ReadString(3828415))
            Dim module13Screen2Node As TreeNode = module13Section2Node.Nodes.Add(DictionaryAddIn.ScreenTitleSkipAm, DictionaryAddIn.ScreenTitleSkipAm)
            module13Section2Node.NodeFont = New System.Drawing.Font(StringTable.ReadString(3828367), 8.25!, System.Drawing.FontStyle.Bold)
            module13Section2Node.Nodes.Add(DictionaryAddIn.ScreenTitleSkipAl, DictionaryAddIn.ScreenTitleSkipAl)
            module13Section2Node.NodeFont = New System.Drawing.Font(StringTable.ReadString(3828367), 8.25!, System.Drawing.FontStyle.Bold)
            Dim module13Section3Node As TreeNode = module13Node.Nodes.Add(StringTable.ReadString(3828440), StringTable.ReadString(3828440))
            Dim module13Screen3Node As TreeNode = module13Section3Node.Nodes.Add(DictionaryAddIn.ScreenTitleSkipAn, DictionaryAddIn.ScreenTitleSkipAn)
            Dim module13Screen4Node As TreeNode = module13Section3Node.Nodes.Add(DictionaryAddIn.ScreenTitleSkipAk, DictionaryAddIn.ScreenTitleSkipAk)
            Dim module13Screen5Node As TreeNode = module13Section3Node.Nodes.Add(DictionaryAddIn.ScreenTitleSkipAo, DictionaryAddIn.ScreenTitleSkipAo)
            module13Node.NodeFont = New System.Drawing.Font(StringTable.ReadString(3828367), 8.25!, System.Drawing.FontStyle.Bold)
            ' Runs after the last Add, so every node is expanded. Nodes added after this call
            ' would start collapsed.
            tvFormConfig.ExpandAll()
            ' Reached only when every step above succeeds. Any exception skips this line, so the
            ' flag keeps its old value while the tree holds whatever nodes were added before the
            ' failure.
            _formsLoaded = True
        Catch ex As Exception
        End Try

    End Sub

End Class
End Namespace
