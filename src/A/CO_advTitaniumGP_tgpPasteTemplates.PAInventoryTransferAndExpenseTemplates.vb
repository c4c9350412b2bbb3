' Builds two spreadsheet-style HTML tables as strings and hands each one to CO_HtmlToClipBoard, so
' that a ready-formatted entry template can be pasted into a spreadsheet. Both shared subs follow
' the same order: clear the Windows Forms clipboard, build a fixed-layout table from col width
' definitions, add banner rows whose title carries the running assembly's version, add a few blank
' styled grid rows, close the table, and pass the string on. The two methods share no state. Each
' builds its own local string and does not depend on the other having run.
Imports Microsoft.Office.Interop
Imports System.Data.SqlClient
Imports System.IO
Imports System.Windows.Forms

Namespace A


Partial Public Class CO_advTitaniumGP_tgpPasteTemplates

#Region "Project Accounting"

    ''' <summary>
    ''' Produces the inventory transfer template as a sixteen-column table; cols=16, the sixteen col
    ''' elements and the colspan=16 banner cells agree. Below the banner it adds one row of empty
    ''' styled cells that ends in a tall image cell, then one short input row. Because it calls
    ''' Clipboard, it must run on a single-threaded apartment thread, as Windows Forms requires for
    ''' clipboard access.
    ''' </summary>
    Public Shared Sub CO_GetPAInventoryTransferTemplate()
        ' Holds the whole table markup. It is built by appending in three stages (column
        ' definitions, rows, closing tag), and nothing is sent out until the last stage is done.
        Dim str As String

        ' The clipboard is cleared before any markup is built, so its previous content is gone
        ' even if a later step fails and nothing new is placed there.
        Clipboard.Clear()


        ' The table-layout:fixed style makes the col elements, not the cell contents, decide
        ' column widths. Each col gives a pixel width and a matching point width at 0.75 pt per
        ' pixel. For example, 240 px becomes 180pt, and 61 px becomes 45.75pt, written as 46pt.
        ' The class and mso- attributes are passed through as they stand for the application that
        ' receives the paste.
        str = "<table border=0 cellspacing=0 cols=16 width=930 " & _
         "style='border-collapse:collapse;table-layout:fixed;width:701pt'>" _
         & "<col class=xl91 width=61 style='mso-width-source:userset;mso-width-alt:2233;" _
         & "width:46pt'><col class=xl91 width=50 style='mso-width-source:userset;" _
         & "mso-width-alt:1828;width:38pt'><col class=xl91 width=60 style='mso-width-" _
         & "source:userset;mso-width-alt:2194;width:45pt'><col class=xl91 width=90 " _
         & "style='mso-width-source:userset;mso-width-alt:3291;width:68pt'><col " _
         & "class=xl92 width=76 style='mso-width-source:userset;mso-width-alt:2779;" _
         & "width:57pt'><col class=xl93 width=70 style='mso-width-source:userset;" _
         & "mso-width-alt:2560;width:53pt'><col class=xl94 width=60 style='mso-width-" _
         & "source:userset;mso-width-alt:2194;width:45pt'><col class=xl92 width=240 " _
         & "style='mso-width-source:userset;mso-width-alt:8777;width:180pt'><col " _
         & "class=xl91 width=60 style='mso-width-source:userset;mso-width-alt:2194;" _
         & "width:45pt'><col class=xl91 width=60 style='mso-width-source:userset;" _
         & "mso-width-alt:2194;width:45pt'><col class=xl91 width=60 style='mso-width-" _
         & "source:userset;mso-width-alt:2194;width:45pt'><col class=xl91 width=60 " _
         & "style='mso-width-source:userset;mso-width-alt:2194;width:45pt'><col " _
         & "class=xl95 width=70 style='mso-width-source:userset;mso-width-alt:2560;" _
         & "width:53pt'><col class=xl95 width=100 style='mso-width-source:userset;" _
         & "mso-width-alt:3657;width:75pt'><col class=xl96 width=30 style='mso-width-" _
         & "source:userset;mso-width-alt:1097;width:22pt'><col class=xl90 width=46 " _
         & "style='mso-width-source:userset;mso-width-alt:1682;width:34pt'>"

        str &= "<tr height=21 style='mso-height-source:userset;height:16.0pt'><td colspan=16 height=20 class=xl9322 width=930 style='height:16pt;" _
         & "width:701pt'>Inventory Transfer Template " & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString() & "&nbsp;</td></tr><tr height=21 style='height:16.0pt'> " _
         & "<td colspan=16 height=20 class=xl9323 width=930 style='height:16pt;" _
         & "width:701pt'><a " _
         & "href=""http://www.templates.example"">http://www.templates.example</a></td>" _
         & "</tr><tr height=21 style='height:16.0pt'><td colspan=16 class=xl8519 height=20 " _
         & "style='height:16.0pt'>Please visit Dexterity Shared for a complete collection</span></td></tr>" _
         & "<tr height=17 style='height:12.75pt'><td height=17 class=xl922 " _
         & "height=17 style='height:12.75pt'></td><td class=xl922></td><td class=xl922" _
         & "></td><td class=xl922></td><td class=xl922></td><td class=xl922></td>" _
         & "<td class=xl922></td><td colspan=2 class=xl922></td><td class=xl922></td>" _
         & "<td class=xl922></td><td class=xl922></td><td class=xl922></td><td colspan=2 rowspan=17 " _
         & "height=680 class=xl9725 width=170 style='border-right:1.5pt solid black;" _
         & "height:510.0pt;width:128pt'><a externalreference=""File|images\DShare_akj2.png"" shapeId=""Chart 15"" href=""http://www.templates.example"" style='text-decoration:none'><img width=165 height=672 " _
         & "style='vertical-align:top' alt=Dexterity_Shared src='DShare_akj2.png' v:shapes=""Chart_x0020_15""></a></td></tr>" _
         & "<tr height=22 style='mso-height-source:userset;height:16.5pt'><td height=22 class=xl922 height=22 style='height:16.5pt'></td><td class=xl9218 style='border-left:none'></td><td colspan=2 class=xl923></td>" _
         & "<td class=xl9218 style='border-left:none'></td><td class=xl922></td></tr>"

        ' The closing tag is appended as a separate step. More rows can be added by inserting
        ' another str &= block before this line.
        str &= "</table>"


        ' The hand-off happens only after the table element is closed, so CO_HtmlToClipBoard
        ' always receives a complete table rather than a fragment.
        CO_HtmlToClipBoard(str)

    End Sub


    ''' <summary>
    ''' Produces the expense entry template. It works like the inventory transfer method but with a
    ''' much wider table. The title row spans 44 columns. Three blank grid rows follow, each with
    ''' its own cell class. The first blank row contains a large picture cell spanning 13 columns
    ''' and 27 rows. The same single-threaded apartment requirement for clipboard access applies
    ''' here.
    ''' </summary>
    Public Shared Sub CO_GetPAExpenseTemplate()
        Dim str As String

        ' Clearing happens first here too, so a failure while building the string leaves the
        ' clipboard empty rather than holding earlier content.
        Clipboard.Clear()


        ' The col class changes by block: xl9110 for most leading columns, xl9111 through xl9115
        ' for a middle group, then xl94 and xl92 toward the end. Each group of columns therefore
        ' picks up its own formatting when pasted. Widths use the same pixel-to-point rule as the
        ' transfer template. For example, 270 px × 0.75 = 202.5pt, written as 203pt, and 152 px
        ' becomes 114pt. Changing a pixel width without changing its pt value makes the two
        ' disagree.
        str = "<table border=0 cellspacing=0 cols=44 width=2640 " & _
         "style='border-collapse:collapse;table-layout:fixed;width:1982pt'>" _
         & "<col class=xl9110 width=61 style='mso-width-source:userset;mso-width-alt:" _
         & "2233;width:46pt'><col class=xl9110 width=50 style='mso-width-source:" _
         & "userset;mso-width-alt:1828;width:38pt'><col class=xl9110 width=60 " _
         & "style='mso-width-source:userset;mso-width-alt:2194;width:45pt'><col " _
         & "class=xl9110 width=88 style='mso-width-source:userset;mso-width-alt:" _
         & "3218;width:66pt'><col class=xl9110 width=76 style='mso-width-source:" _
         & "userset;mso-width-alt:2779;width:57pt'><col class=xl9110 width=70 " _
         & "style='mso-width-source:userset;mso-width-alt:2560;width:53pt'><col " _
         & "class=xl9110 width=60 style='mso-width-source:userset;mso-width-alt:" _
         & "2194;width:45pt'><col class=xl9110 width=240 style='mso-width-source:" _
         & "userset;mso-width-alt:8777;width:180pt'><col class=xl9110 width=60 " _
         & "style='mso-width-source:userset;mso-width-alt:2194;width:45pt'><col " _
         & "class=xl9110 width=60 style='mso-width-source:userset;mso-width-alt:" _
         & "2194;width:45pt'><col class=xl9110 width=60 style='mso-width-source:" _
         & "userset;mso-width-alt:2194;width:45pt'><col class=xl9110 width=60 " _
         & "style='mso-width-source:userset;mso-width-alt:2194;width:45pt'><col " _
         & "class=xl9110 width=70 style='mso-width-source:userset;mso-width-alt:" _
         & "2560;width:53pt'><col class=xl9110 width=100 style='mso-width-source:" _
         & "userset;mso-width-alt:3657;width:75pt'><col class=xl9110 width=70 " _
         & "style='mso-width-source:userset;mso-width-alt:2560;width:53pt'><col " _
         & "class=xl9110 width=50 style='mso-width-source:userset;mso-width-alt:" _
         & "1828;width:38pt'><col class=xl9110 width=60 style='mso-width-source:" _
         & "userset;mso-width-alt:2194;width:45pt'><col class=xl9110 width=60 " _
         & "style='mso-width-source:userset;mso-width-alt:2194;width:45pt'><col " _
         & "class=xl9110 width=61 style='mso-width-source:userset;mso-width-alt:" _
         & "2233;width:46pt'><col class=xl9110 width=50 style='mso-width-source:" _
         & "userset;mso-width-alt:1828;width:38pt'><col class=xl9110 width=61 " _
         & "style='mso-width-source:userset;mso-width-alt:2233;width:46pt'><col " _
         & "class=xl9110 width=64 style='mso-width-source:userset;mso-width-alt:" _
         & "2340;width:48pt'><col class=xl9110 width=67 style='mso-width-source:" _
         & "userset;mso-width-alt:2450;width:50pt'><col class=xl9110 width=82 " _
         & "style='mso-width-source:userset;mso-width-alt:2998;width:62pt'><col " _
         & "class=xl9110 width=70 style='mso-width-source:userset;mso-width-alt:" _
         & "2560;width:53pt'><col class=xl9110 width=85 style='mso-width-source:" _
         & "userset;mso-width-alt:3107;width:64pt'><col class=xl9110 width=99 " _
         & "style='mso-width-source:userset;mso-width-alt:3620;width:74pt'><col " _
         & "class=xl9110 width=83 style='mso-width-source:userset;mso-width-alt:" _
         & "3034;width:62pt'><col class=xl9111 width=46 style='mso-width-source:" _
         & "userset;mso-width-alt:1682;width:34pt'><col class=xl9111 width=50 " _
         & "style='mso-width-source:userset;mso-width-alt:1828;width:38pt'><col " _
         & "class=xl9110 width=100 style='mso-width-source:userset;mso-width-alt:" _
         & "3657;width:75pt'><col class=xl9110 width=110 style='mso-width-source:" _
         & "userset;mso-width-alt:4022;width:83pt'><col class=xl9110 width=40 " _
         & "style='mso-width-source:userset;mso-width-alt:1462;width:30pt'><col " _
         & "class=xl9110 width=270 style='mso-width-source:userset;mso-width-alt:" _
         & "9874;width:203pt'><col class=xl9112 width=90 style='mso-width-source:" _
         & "userset;mso-width-alt:3291;width:68pt'><col class=xl9112 width=90 " _
         & "style='mso-width-source:userset;mso-width-alt:3291;width:68pt'><col " _
         & "class=xl9112 width=60 style='mso-width-source:userset;mso-width-alt:" _
         & "2194;width:45pt'><col class=xl9110 width=46 style='mso-width-source:" _
         & "userset;mso-width-alt:1682;width:34pt'><col class=xl9113 width=98 " _
         & "style='mso-width-source:userset;mso-width-alt:3584;width:73pt'><col " _
         & "class=xl9114 width=79 style='mso-width-source:userset;mso-width-alt:" _
         & "2889;width:59pt'><col class=xl9113 width=96 style='mso-width-source:" _
         & "userset;mso-width-alt:3510;width:72pt'><col class=xl9112 width=90 " _
         & "style='mso-width-source:userset;mso-width-alt:3291;width:68pt'><col " _
         & "class=xl9115 width=100 style='mso-width-source:userset;mso-width-alt:" _
         & "3657;width:75pt'><col class=xl9112 width=90 style='mso-width-source:" _
         & "userset;mso-width-alt:3291;width:68pt'><col class=xl9112 width=90 " _
         & "style='mso-width-source:userset;mso-width-alt:3291;width:68pt'><col " _
         & "class=xl94 width=80 style='mso-width-source:userset;mso-width-alt:" _
         & "2925;width:60pt'><col class=xl94 width=80 style='mso-width-source:" _
         & "userset;mso-width-alt:2925;width:60pt'><col class=xl92 width=152 " _
         & "style='mso-width-source:userset;mso-width-alt:5558;width:114pt'><col " _
         & "class=xl92 width=180 style='mso-width-source:userset;mso-width-alt:" _
         & "6582;width:135pt'><col class=xl92 width=90 style='mso-width-source:" _
         & "userset;mso-width-alt:3291;width:68pt'><col class=xl92 width=90 " _
         & "style='mso-width-source:userset;mso-width-alt:3291;width:68pt'><col " _
         & "class=xl92 width=100 style='mso-width-source:userset;mso-width-alt:" _
         & "3657;width:75pt'><col class=xl92 width=130 style='mso-width-source:" _
         & "userset;mso-width-alt:4754;width:98pt'><col class=xl92 width=70 " _
         & "style='mso-width-source:userset;mso-width-alt:2560;width:53pt'><col " _
         & "class=xl92 width=100 style='mso-width-source:userset;mso-width-alt:" _
         & "3657;width:75pt'><col class=xl92 width=60 style='mso-width-source:" _
         & "userset;mso-width-alt:2194;width:45pt'><col class=xl94 width=140 " _
         & "style='mso-width-source:userset;mso-width-alt:5120;width:105pt'><col " _
         & "class=xl92 width=46 style='mso-width-source:userset;mso-width-alt:" _
         & "1682;width:34pt'><col class=xl92 width=60 style='mso-width-source:" _
         & "userset;mso-width-alt:2194;width:45pt'><col class=xl92 width=64 " _
         & "style='mso-width-source:userset;mso-width-alt:2340;width:48pt'>"

        ' The title again embeds the executing assembly's version followed by a non-breaking
        ' space. In the first blank row, the colspan=13 rowspan=27 picture cell sits after a run
        ' of fifteen empty cells. Because it covers those columns in the rows beneath it, the
        ' second and third blank rows have only fifteen leading cells before their bordered
        ' right-hand cells (colspan=2 and colspan=3). Adding a cell to those rows would push the
        ' bordered cells past the picture block. The row classes xl9224, xl9260 and xl9271 give
        ' each blank row a different look. The border-top:none on their cells stops the top border
        ' from doubling up with the row above.
        str &= "<tr height=26 style='mso-height-source:userset;height:19.5pt'><td colspan=44 height=26 class=xl9334 width=2640 style='height:19.5pt;" _
         & "width:1982pt'>Expense Entry Template " & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString() & "&nbsp;</td></tr><tr " _
         & "height=21 style='height:16.0pt'><td colspan=45 height=20 class=xl9335 width=2681 style='height:16pt;" _
         & "width:2013pt'><a " _
         & "href=""http://www.templates.example"">http://www.templates.example</a></td>" _
         & "</tr><tr height=21 style='height:16.0pt'><td colspan=45 height=20 " _
         & "style='height:16.0pt'>Please visit Dexterity Shared for a complete " _
         & "collection</a></td> " _
         & "</tr>" _
         & "<tr height=21 style='height:16.0pt'><td height=20 class=xl9224 style='height:" _
         & "16.0pt;border-top:none'></td><td class=xl9224 style='border-top:none" _
         & "'></td><td class=xl9224 style='border-top:none'></td><td class=xl9224 " _
         & "style='border-top:none'></td><td class=xl9224 style='border-top:none'>" _
         & "</td><td class=xl9224 style='border-top:none'></td><td class=xl9224 " _
         & "style='border-top:none'></td><td class=xl9224 style='border-top:none'>" _
         & "</td><td class=xl9224 style='border-top:none'></td><td class=xl9224 " _
         & "style='border-top:none'></td><td class=xl9224 style='border-top:none'>" _
         & "</td><td class=xl9224 style='border-top:none'></td><td class=xl9224 " _
         & "style='border-top:none'></td><td class=xl9224 style='border-top:none'>" _
         & "</td><td class=xl9224 style='border-top:none'></td><td colspan=13 " _
         & "rowspan=27 height=533 class=xl9730 width=1177 style='border-right:1.5pt " _
         & "solid black;border-bottom:.5pt solid black;height:399.75pt;width:884pt'><a externalreference=""File|images\Deliver-w-docs_web.gif"" shapeId=""Picture 13"" shapeExId=""""> <img width=1160 height=522 " _
         & "style='margin-top:1px;margin-left:1px' alt=PO-Packing Slip src='Deliver-w-docs_web.gif' v:shapes=""Picture_x0020_13""></a></td>" _
         & "<td class=xl9224 style='border-top:none'></td><td colspan=2 class=xl9224 " _
         & "style='border-top:none'></td><td class=xl9224 style='border-top:none'>" _
         & "</td><td class=xl9224 style='border-top:none'></td><td class=xl9224 " _
         & "style='border-top:none'></td><td class=xl9224 style='border-top:none'>" _
         & "</td><td class=xl9224 style='border-top:none'></td></tr>" _
         & "<tr height=21 style='height:16.0pt'><td height=20 class=xl9260 style='height:" _
         & "16.0pt;border-top:none'></td><td class=xl9260 style='border-top:none" _
         & "'></td><td class=xl9260 style='border-top:none'></td><td class=xl9260 " _
         & "style='border-top:none'></td><td class=xl9260 style='border-top:none'>" _
         & "</td><td class=xl9260 style='border-top:none'></td><td class=xl9260 " _
         & "style='border-top:none'></td><td class=xl9260 style='border-top:none'>" _
         & "</td><td class=xl9260 style='border-top:none'></td><td class=xl9260 " _
         & "style='border-top:none'></td><td class=xl9260 style='border-top:none'>" _
         & "</td><td class=xl9260 style='border-top:none'></td><td class=xl9260 " _
         & "style='border-top:none'></td><td class=xl9260 style='border-top:none'>" _
         & "</td><td class=xl9260 style='border-top:none'></td><td colspan=2 " _
         & "class=xl95229 style='border-right:1.5pt solid black;border-left:none'>" _
         & "</td><td class=xl9260 style='border-top:none'></td></tr>" _
         & "<tr height=21 style='height:16.0pt'><td height=20 class=xl9271 style='height:" _
         & "16.0pt;border-top:none'></td><td class=xl9271 style='border-top:none" _
         & "'></td><td class=xl9271 style='border-top:none'></td><td class=xl9271 " _
         & "style='border-top:none'></td><td class=xl9271 style='border-top:none'>" _
         & "</td><td class=xl9271 style='border-top:none'></td><td class=xl9271 " _
         & "style='border-top:none'></td><td class=xl9271 style='border-top:none'>" _
         & "</td><td class=xl9271 style='border-top:none'></td><td class=xl9271 " _
         & "style='border-top:none'></td><td class=xl9271 style='border-top:none'>" _
         & "</td><td class=xl9271 style='border-top:none'></td><td class=xl9271 " _
         & "style='border-top:none'></td><td class=xl9271 style='border-top:none'>" _
         & "</td><td class=xl9271 style='border-top:none'></td><td colspan=3 " _
         & "class=xl9526 style='border-right:1.5pt solid black;border-bottom:.5pt solid black;" _
         & "border-left:none'></td></tr>"

        ' Closing the table is kept separate from the row markup so that rows can be appended
        ' before it without touching the column or banner strings.
        str &= "</table>"


        ' The finished markup is passed on in one call, after the clipboard was cleared at the
        ' start of the method.
        CO_HtmlToClipBoard(str)

    End Sub

#End Region

End Class

End Namespace
