' Builds three fixed HTML form templates (item class, site, and site/bin maintenance) and puts the
' chosen one on the clipboard. Each Shared sub follows the same path: clear the clipboard,
' assemble one landscape-page HTML string from literal pieces plus a marker comment, then pass the
' finished string to CO_HtmlToClipBoard. The marker comment joins a form value read from
' CO_advTitaniumGP_TitaniumGP with the executing assembly's version, so the pasted markup records
' which form and which build produced it. The subs share no fields and need no call order. The
' only state they touch is the system clipboard, which each call replaces.
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPasteTemplates

  ''' <summary>
  ''' Produces the item class form as a bordered table. It has a title row, then a Classification ID
  ''' row holding [CLASSID] and [ITEMCLASS] in separate cells, then a silver column of seven
  ''' labelled checkboxes spanning two rows, then a Description row with [DSCRIPTN]. The tall last
  ''' row holds three fieldsets: Responsibilities with [USER1] and [USER2], and two ACCOUNT
  ''' ASSIGNMENTS blocks. Bracketed tokens are copied exactly as written and are never substituted
  ''' here, so anything that fills them later must match these spellings exactly. The sub returns
  ''' nothing; its only effect is the new clipboard content, or an exception.
  ''' </summary>
  Public Shared Sub CO_GetItemClassTemplate()
    ' Clipboard calls need a single-threaded apartment thread and throw on any other kind of
    ' thread. That exception, like any other raised inside this block, passes through the Catch
    ' below unchanged, so the calling thread's apartment state is a precondition the caller must
    ' meet.
    Try

      ' Clearing comes before the string is built and before the handover. If the version lookup
      ' or CO_HtmlToClipBoard throws, the clipboard is left empty rather than still holding
      ' earlier content that a user might paste by mistake. Callers that need the previous
      ' clipboard content must save it before calling, because it is gone once this line runs.
      Clipboard.Clear()

      ' @page Section1 sets the size to 841.7pt by 595.45pt. At 72pt per inch that is about 11.69
      ' by 8.27 inches, wider than tall, which agrees with mso-page-orientation:landscape. The
      ' margin shorthand runs top, right, bottom, left: 53.85pt, 56.7pt (about 2 cm), 28.35pt
      ' (about 1 cm), 56.7pt. The body carries class Section1, so these page settings cover the
      ' whole form. Properties prefixed mso- are Microsoft Office extensions that browsers ignore
      ' and Office reads on paste. The objbutton element with class copy is not standard HTML, so
      ' browsers treat it as an unknown inline element.
      Dim strTemplate As String = _
      "<html>" & _
      "<style>" & _
      "@page Section1" & _
      "	{size:841.7pt 595.45pt;" & _
      "	mso-page-orientation:landscape;" & _
      "	margin:53.85pt 56.7pt 28.35pt 56.7pt;" & _
      "	header:.15pt;" & _
      "	footer:56.7pt;" & _
      "	mso-header-margin:.15pt;" & _
      "	mso-footer-margin:14.2pt;" & _
      "	mso-paper-source	:0;}" & _
      "	div.Section1" & _
      "	{page:Section1;}" & _
      "	table#hrdftrtbl" & _
      "	{margin:0in 0in 0in 900in;" & _
      "	width:1px;" & _
      "	height:1px;" & _
      "	overflow:hidden;}" & _
      "</style>" & _
      "<body class=Section1 style='tab-interval:36.0pt'>" & _
      "<!--" & CO_advTitaniumGP_TitaniumGP.CO_sWNItemClass & _
      "<" & System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString & ">-->" & _
      "<div>" & _
      "<table border='1' style='border-collapse:collapse;border:none;mso-border-alt:solid windowtext .5pt;mso-yfti-tbllook:480;mso-padding-alt:0in 5.4pt 0in 5.4pt;color:windowtext'>" & _
      "	<tr style='mso-yfti-irow:0;mso-yfti-firstrow:yes;height:14.2pt'>" & _
      "		<td width=33% colspan='3' style='width:49.53%;border:solid windowtext 1.0pt;mso-border-alt:solid windowtext .5pt;padding:0in 5.4pt 0in 5.4pt;height:14.2pt'>" & _
      "			<p align='center' style='text-align:center;font-family:verdana;font-size:8;color:windowtext;'>Style#</p>" & _
      "		</td>" & _
      "		<td width=20% valign='center' colspan='2' style='width:21.53%;border:solid windowtext 1.0pt;mso-border-left-alt:solid windowtext .5pt;background:#BFBFBF;mso-shading:solid gray;mso-pattern:solid black;padding:0in 5.4pt 0in 5.4pt;height:14.2pt'>" & _
      "			<p align='center' style='text-align:center;font-family:verdana;font-size:8;color:windowtext;'>ITEM CLASS MAINTENANCE FORM</p>" & _
      "		</td>" & _
      "	</tr>" & _
      "	<tr style='mso-yfti-irow:0;mso-yfti-firstrow:yes;height:14.2pt'>" & _
      "		<td width='13%' colspan='2' style='width:13.53%;border:solid windowtext 1.0pt;mso-border-top-alt:solid windowtext .5pt;mso-border-left-alt:solid windowtext .5pt;mso-border-alt:solid windowtext .5pt;background:silver;padding:0in 5.4pt 0in 5.4pt;height:14.2pt' valign='top'>" & _
      "			<p style='font-family:verdana;font-size:8;color:windowtext;'>Classification ID</p>" & _
      "		</td>" & _
      "		<td width='10%' style='width:10%;border-top:solid windowtext 1.0pt;border-left:none;border-bottom:solid windowtext 1.5pt;border-right:solid windowtext 1.0pt;mso-border-top-alt:solid windowtext .5pt;mso-border-alt:solid windowtext .5pt;padding:0in 5.4pt 0in 5.4pt;height:14.2pt' valign='top'>" & _
      "			<p style='font-family:verdana;font-size:8;color:windowtext;'>[CLASSID]</p>" & _
      "		</td>" & _
      "		<td width='10%' colspan='4' style='width:10%;border-top:solid windowtext 1.0pt;border-left:none;border-bottom:solid windowtext 1.5pt;border-right:solid windowtext 1.0pt;padding:0in 5.4pt 0in 5.4pt;height:14.2pt' valign='center'>" & _
      "			<p style='font-family:verdana;font-size:8;color:windowtext;'>[ITEMCLASS]</p>" & _
      "		</td>" & _
      "		<td width='2%' style='border-left:none;width:2%;border-top:none;' valign='center'>" & _
      "		</td>" & _
      "	</tr>" & _
      "	<tr height='28'>" & _
      "		<td valign='top' align='center' rowspan='2' colspan='2' width='13.53%' style='width:21.53%;border-top:none;border-bottom:solid windowtext 1.0pt;border-left:solid windowtext .5pt;border-right:solid windowtext .5pt;background:silver;font-size:8;height:28' nowrap>" & _
      "			<div align='center' style='display:inline;'>" & _
      "				<table cellpadding='0' cellspacing='0'>" & _
      "					<tr>" & _
      "						<td width='28' nowrap><font face='Verdana' style='color:black;font-size:8'>[Site]</td>" & _
      "						<td width='9' nowrap><input type='checkbox' name='chkSite' val='0' style='border:none;'></td>" & _
      "					</tr>" & _
      "					<tr>" & _
      "						<td width='28' nowrap><font face='Verdana' style='color:black;font-size:8'>[Quantity On Hand]</td>" & _
      "						<td width='9' nowrap><input type='checkbox' name='chkCategory' val='0' style='border:none;'></td>" & _
      "					</tr>" & _
      "					<tr>" & _
      "						<td width='28' nowrap><font face='Verdana' style='color:black;font-size:8'>[Description]</td>" & _
      "						<td width='9' nowrap><input type='checkbox' name='chkItemNumber' val='0' style='border:none;'></td>" & _
      "					</tr>" & _
      "					<tr>" & _
      "						<td width='28' nowrap><font face='Verdana' style='color:black;font-size:8'>[Item Tax Code]</td>" & _
      "						<td width='9' nowrap><input type='checkbox' name='chkItemDescription' val='0' style='border:none;'></td>" & _
      "					</tr>" & _
      "					<tr>" & _
      "						<td width='28' nowrap><font face='Verdana' style='color:black;font-size:8'>[Item Sales Markup]</td>" & _
      "						<td width='9' nowrap><input type='checkbox' name='chkBaseUOFM' val='0' style='border:none;'></td>" & _
      "					</tr>" & _
      "					<tr>" & _
      "						<td width='28' nowrap><font face='Verdana' style='color: black; font-size: 8'>[Standard Cost]</font></td>" & _
      "						<td width='9' nowrap><font face='Verdana' style='color: black; font-size: 8'><input type='checkbox' name='chk0' val='0' style='border: medium none'></font></td>" & _
      "					</tr>" & _
      "					<tr>" & _
      "						<td width='28' nowrap><font face='Verdana' style='color:black;font-size:8'>[Where Used]</font></td>" & _
      "						<td width='9' nowrap>" & _
      "							<div><input type='checkbox' name='chkWareHouse' val='0' style='border:none;'></div>" & _
      "						</td>" & _
      "					</tr>" & _
      "					<tr>" & _
      "					</tr>" & _
      "				</table>" & _
      "			</div>" & _
      "			<table cellpadding='0' cellspacing='0'>" & _
      "				<tr>" & _
      "					<td></td>" & _
      "					<td valign='center'>" & _
      "						<objbutton class='copy'></objbutton>" & _
      "					</td>" & _
      "				</tr>" & _
      "			</table>" & _
      "		</td>" & _
      "	</tr>" & _
      "	<tr style='mso-yfti-irow:0;mso-yfti-firstrow:yes;height:14.2pt'>" & _
      "	</tr>" & _
      "	<tr style='mso-yfti-irow:9;height:14.2pt'>" & _
      "		<td width='33%' colspan='3' style='width:40.52%;border:solid windowtext 1.0pt;mso-border-top-alt:solid windowtext 1.5pt;mso-border-left-alt:solid windowtext .5pt;mso-border-alt:solid windowtext .5pt;background:silver;padding:0in 5.4pt 0in 5.4pt;height:14.2pt' valign='top'>" & _
      "			<p align='center' style='text-align:center;font-family:verdana;font-size:8;color:windowtext;'>Description</p>" & _
      "		</td>" & _
      "		<td width='19%' valign='top' rowspan='1' style='width:20%;border-top:none;border-left:none;border-bottom:solid windowtext 1.5pt;border-right:solid windowtext 1.5pt;mso-border-alt:solid windowtext .5pt;padding:0in 5.4pt 0in 5.4pt;height:14.2pt'>" & _
      "			<p style='font-family:verdana;font-size:8;color:windowtext;'>[DSCRIPTN]</p>" & _
      "		</td>" & _
      "	</tr>" & _
      "	<tr style='mso-yfti-irow:13;mso-yfti-lastrow:yes;height:163.3pt'>" & _
      "		<td width='25%' colspan='2' style='width:26%;border-top:none;border-left:solid windowtext 1.0pt;border-bottom:solid windowtext 1.0pt;border-right:none;mso-border-top-alt:solid windowtext .5pt;mso-border-alt:solid windowtext .5pt;height:163.3pt' valign='top'>" & _
      "			<div style='padding:0in 5.4pt 0in 5.4pt;height:100%;'>" & _
      "				<div style='color:windowtext;font-size:8pt;height:100%;width:100%;'>" & _
      "					<div style='padding:0in 5.4pt 0in 5.4pt;height:100%;position:relative;'>" & _
      "						<fieldset>" & _
      "							<font face='Verdana' color='black' style='font-size:8'>" & _
      "								<legend align='center' valign='middle'><b>Responsibilities</b></legend>" & _
      "								<div nowrap style='display:inline;white-space:nowrap;color:black;font-size:8;font-family:verdana;position:static;width:100%;'>" & _
      "									[USER1]" & _
      "									<br>" & _
      "								</div>" & _
      "								<div nowrap style='display:inline;white-space:nowrap;color:black;font-size:8;font-family:verdana;position:static;width:100%;'>" & _
      "									[USER2]" & _
      "									<br>" & _
      "								</div>" & _
      "							</font>" & _
      "						</fieldset>" & _
      "					</div>" & _
      "				</div>" & _
      "			</div>" & _
      "		</td>" & _
      "		<td width='17%' valign='top' colspan='3' style='width:24%;border-top:none;border-left:none;border-bottom:solid windowtext 1.0pt;border-right:solid windowtext 1.0pt;mso-border-alt:solid windowtext .5pt;padding:0in 5.4pt 0in 5.4pt;height:163.3pt'>" & _
      "			<div style='padding:0in 5.4pt 0in 5.4pt;height:100%;'>" & _
      "				<div style='color: black; font-size: 8pt; height: 100%; width: 100%;'>" & _
      "					<div style='padding: 0in 5.4pt 0in 5.4pt; height: 100%; position: relative;'>" & _
      "						<fieldset>" & _
      "							<font face='Verdana' style='color: black; font-size: 8'>" & _
      "								<legend align='center' valign='middle'><b>ACCOUNT ASSIGNMENTS</b></legend>" & _
      "								<div nowrap style='display: inline; white-space: nowrap; color: black; font-size: 8; font-family: verdana; position: static; width: 100%;'>" & _
      "									[ITMTRKOP]" & _
      "									<br>" & _
      "								</div>" & _
      "								<div nowrap style='display:inline;white-space:nowrap;color:black;font-size:8;font-family:verdana;position:static;width:100%;'>" & _
      "									[FNDITMIDX]" & _
      "									<br>" & _
      "								</div>" & _
      "								<div nowrap style='display:inline;white-space:nowrap;color:black;font-size:8;font-family:verdana;position:static;width:100%;'>" & _
      "									[INVINIDX]" & _
      "									<br>" & _
      "								</div>" & _
      "								<div nowrap style='display:inline;white-space:nowrap;color:black;font-size:8;font-family:verdana;position:static;width:100%;'>" & _
      "									[SLSACTIX]" & _
      "									<br>" & _
      "								</div>" & _
      "								<div nowrap style='display:inline;white-space:nowrap;color:black;font-size:8;font-family:verdana;position:static;width:100%;'>" & _
      "									[MRKDNIDX]" & _
      "									<br>" & _
      "								</div>" & _
      "								<div nowrap style='display:inline;white-space:nowrap;color:black;font-size:8;font-family:verdana;position:static;width:100%;'>" & _
      "									[MDFLIFOC]" & _
      "									<br>" & _
      "								</div>" & _
      "								<div nowrap style='display:inline;white-space:nowrap;color:black;font-size:8;font-family:verdana;position:static;width:100%;'>" & _
      "									[LOTPRCEQ]" & _
      "									<br>" & _
      "								</div>" & _
      "								<div nowrap style='display:inline;white-space:nowrap;color:black;font-size:8;font-family:verdana;position:static;width:100%;'>" & _
      "									[LIFOFLTP]" & _
      "									<br>" & _
      "								</div>" & _
      "								<div nowrap style='display:inline;white-space:nowrap;color:black;font-size:8;font-family:verdana;position:static;width:100%;'>" & _
      "									[MDFSTAND]" & _
      "									<br>" & _
      "								</div>" & _
      "								<div nowrap style='display:inline;white-space:nowrap;color:black;font-size:8;font-family:verdana;position:static;width:100%;'>" & _
      "									[STNDSTDC]" & _
      "									<br>" & _
      "								</div>" & _
      "								<div nowrap style='display:inline;white-space:nowrap;color:black;font-size:8;font-family:verdana;position:static;width:100%;'>" & _
      "									[FIFOFLTP]" & _
      "									<br>" & _
      "								</div>" & _
      "							</font>" & _
      "						</fieldset>" & _
      "					</div>" & _
      "				</div>" & _
      "			</div>" & _
      "		</td>" & _
      "		<td width='17%' valign='top' colspan='1' style='width: 24%; border-top: none; border-left: none; border-bottom: solid windowtext 1.0pt; border-right: solid windowtext 1.0pt; mso-border-alt: solid windowtext .5pt; padding: 0in 5.4pt 0in 5.4pt; height: 163.3pt'>" & _
      "			<div style='padding: 0in 5.4pt 0in 5.4pt; height: 100%;'>" & _
      "				<div style='color: black; font-size: 8pt; height: 100%; width: 100%;'>" & _
      "					<div style='padding: 0in 5.4pt 0in 5.4pt; height: 100%; position: relative;'>" & _
      "						<fieldset>" & _
      "							<font face='Verdana' style='color: black; font-size: 8'>" & _
      "								<legend align='center' valign='middle'><b>ACCOUNT ASSIGNMENTS</b></legend>" & _
      "								<div nowrap style='display:inline;white-space:nowrap;color:black;font-size:8;font-family:verdana;position:static;width:100%;'>" & _
      "									[MDFLIFOF]" & _
      "									<br>" & _
      "								</div>" & _
      "								<div nowrap style='display:inline;white-space:nowrap;color:black;font-size:8;font-family:verdana;position:static;width:100%;'>" & _
      "									[CREATDDT]" & _
      "									<br>" & _
      "								</div>" & _
      "								<div nowrap style='display:inline;white-space:nowrap;color:black;font-size:8;font-family:verdana;position:static;width:100%;'>" & _
      "									[MODIFDT]" & _
      "									<br>" & _
      "								</div>" & _
      "							</font>" & _
      "						</fieldset>" & _
      "					</div>" & _
      "				</div>" & _
      "			</div>" & _
      "		</td>" & _
      "	</tr>" & _
      "</table>" & _
      "</div>" & _
      "</body>" & _
      "</html>"

      ' The string is complete at this point, with every bracketed token and the marker comment
      ' still in place, and it is the only argument passed on. Because it is fully built before
      ' this call, nothing half-assembled can reach CO_HtmlToClipBoard. An exception raised
      ' earlier in the block skips this line and leaves the clipboard in the cleared state from
      ' above. Changing the template means editing the literal above; the call itself needs no
      ' change as long as the result stays one string.
      CO_HtmlToClipBoard(strTemplate)
    Catch
      ' A bare Throw rethrows the caught exception object itself and keeps its original stack
      ' trace, unlike Throw with a variable, which would reset the trace to this line. The Try
      ' therefore adds no handling. A caller sees a failure from Clipboard.Clear, the version
      ' lookup or CO_HtmlToClipBoard exactly as if no handler were present, and any error
      ' reporting or retry has to happen in the caller.
      Throw
    End Try
  End Sub 'CO_GetItemClassTemplate

  ''' <summary>
  ''' Produces the site maintenance form. It has a title row, then a Site ID row that puts
  ''' [LOCNCODE] in parentheses directly before [LOCNDSCR] in one cell, then a silver column of six
  ''' labelled checkboxes spanning three rows, then a Description row with [DESCRIPTION]. The last
  ''' row has three cells: Address Book with [COMPANY], [ADRSCODE] and [ADDRESS1] to [ADDRESS3];
  ''' Maximum Ship Time followed by a Documents fieldset; and ACCOUNT ASSIGNMENTS with seven
  ''' labelled index tokens. Unlike the other two subs, it builds its string in three pieces.
  ''' </summary>
  Public Shared Sub CO_GetSiteMaintenanceTemplate()
    ' Any exception from anywhere in the block leaves through the Catch unchanged. That includes
    ' reading GetExecutingAssembly's version for the marker comment as well as the clipboard
    ' calls. A caller cannot tell from the exception type alone which of the three pieces was
    ' being built.
    Try
      ' The clipboard is cleared before the three string pieces are joined. A failure during
      ' assembly or during the handover therefore leaves an empty clipboard rather than the
      ' previous form or other earlier content.
      Clipboard.Clear()

      Dim strTemplate As String = _
      "<html>" & _
      "<style>" & _
      "@page Section1" & _
      "	{size:841.7pt 595.45pt;" & _
      "	mso-page-orientation:landscape;" & _
      "	margin:53.85pt 56.7pt 28.35pt 56.7pt;" & _
      "	header:.15pt;" & _
      "	footer:56.7pt;" & _
      "	mso-header-margin:.15pt;" & _
      "	mso-footer-margin:14.2pt;" & _
      "	mso-paper-source	:0;}" & _
      "	div.Section1" & _
      "	{page:Section1;}" & _
      "	table#hrdftrtbl" & _
      "	{margin:0in 0in 0in 900in;" & _
      "	width:1px;" & _
      "	height:1px;" & _
      "	overflow:hidden;}" & _
      "	table.cdata" & _
      "	{margin-top:0;" & _
      "	margin-bottom:0;}" & _
      "	table.cdata td" & _
      "	{border:0;" & _
      "	font-family:verdana,arial,sans-serif;" & _
      "	font-size:8;}" & _
      "	table.cdata td p" & _
      "	{line-height:.5em;}" & _
      "</style>" & _
      "<body topmargin=0 leftmargin=0 class=Section1 style='tab-interval:36.0pt'>" & _
      "<!--" & CO_advTitaniumGP_TitaniumGP.CO_sWNSiteMaintenance & _
      "<" & System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString & ">-->" & _
      "<div>" & _
      "<div class='Section1'>" & _
      "<table border=1 class=MsoTableMiddle12 style='mso-cellspacing:0in;border-collapse:collapse;border:none;mso-border-alt:solid windowtext .5pt;	mso-yfti-tbllook:480;mso-padding-alt:0in 5.4pt 0in 5.4pt'>" & _
      " <tr style='mso-yfti-irow:0;mso-yfti-firstrow:yes;height:14.2pt'>" & _
      " <td width=33% colspan=3 style='width:49.53%;border:solid windowtext 1.0pt;" & _
      " mso-border-alt:solid windowtext .5pt;padding:0in 5.4pt 0in 5.4pt;height:14.2pt'>" & _
      " <p align=center style='text-align:center;font-family:verdana;font-size:8;color:windowtext;'>Style# </p>" & _
      " </td>" & _
      " <td width=20% valign=center colspan=2 style='width:21.53%;border:solid windowtext 1.0pt;mso-border-left-alt:solid windowtext .5pt;mso-border-alt:solid windowtext .5pt;background:#BFBFBF;mso-shading:solid gray;mso-pattern:solid black;padding:0in 5.4pt 0in 5.4pt;" & _
      " height:14.2pt'>" & _
      " <p align=center style='text-align:center;font-family:verdana;font-size:8;color:windowtext;'>SITE MAINTENANCE FORM</P>" & _
      " </td>" & _
      " </tr>" & _
      " <tr style='mso-yfti-irow:2'>" & _
      " 	<td width='13%' colspan=2 style='width:13.53%;border:solid windowtext 1.0pt;mso-border-top-alt:solid windowtext .5pt;mso-border-left-alt:solid windowtext .5pt;mso-border-alt:solid windowtext .5pt;background:silver;padding:0in 5.4pt 0in 5.4pt;" & _
      "  height:14.2pt' valign=top>" & _
      "  <p style='font-family:verdana;font-size:8;color:windowtext;'>Site ID</p>" & _
      " </td>" & _
      " <td width='10%' colspan=7 style='width:15%;border:solid windowtext 1.0pt;mso-border-top-alt:solid windowtext .5pt;mso-border-alt:solid windowtext .5pt;padding:0in 5.4pt 0in 5.4pt;height:14.2pt' valign='top'>" & _
      "  <p style='font-family:verdana;font-size:8;color:windowtext;'>([LOCNCODE])[LOCNDSCR]" & _
      " </td>" & _
      "</tr>" & _
      "<tr style='height:28'>" & _
      " <td valign=top align=center rowspan=3 colspan=2 width='13.53%' style='width:21.53%;border-top:none;border-bottom:solid windowtext 1.0pt;" & _
      " border-left:solid windowtext .5pt;border-right:solid windowtext .5pt;background:silver;font-size:8;" & _
      " height:28' nowrap>" & _
      " <div align=center style='display:inline;'>" & _
      "  <table cellpadding=0 cellspacing=0>" & _
      "   <tr>" & _
      "    <td width=28 nowrap>" & _
      "     <font face=Verdana style='color:black;font-size:8'>[Fax]</td>" & _
      "    <td width=9 nowrap><input type=checkbox name=chkSite val=0 style='border:none;'></td>" & _
      "   </tr>" & _
      "   <tr>" & _
      "    <td width=28 nowrap>" & _
      "     <font face=Verdana style='color:black;font-size:8'>[Contact Name]</td>" & _
      "    <td width=9 nowrap><input type=checkbox name=chkCategory val=0 style='border:none;'></td>" & _
      "   </tr>" & _
      "   <tr>" & _
      "    <td width=28 nowrap>" & _
      "     <font face=Verdana style='color:black;font-size:8'>[Telephone 1]</td>" & _
      "    <td width=9 nowrap><input type=checkbox name=chkItemNumber val=0 style='border:none;'></td>" & _
      "   </tr>" & _
      "   <tr>" & _
      "    <td width=28 nowrap>" & _
      "     <font face=Verdana style='color:black;font-size:8'>[Telephone 2]</td>" & _
      "    <td width=9 nowrap><input type=checkbox name=chkItemDescription val=0 style='border:none;'></td>" & _
      "   </tr>" & _
      "   <tr>" & _
      "    <td width=28 nowrap>" & _
      "     <font face=Verdana style='color:black;font-size:8'>[E-Mail Address]</td>" & _
      "    <td width=9 nowrap><input type=checkbox name=chkBaseUOFM val=0 style='border:none;'></td>" & _
      "   </tr>" & _
      "   <tr>" & _
      "    <td width=28 nowrap>" & _
      "     <font face=Verdana style='color:black;font-size:8'>[Demand From Phantom Space]</td>" & _
      "    <td width=9 nowrap>" & _
      "     <div><input type=checkbox name=chkWareHouse val=0 style='border:none;'></div>" & _
      "    </td>" & _
      "   </tr>" & _
      "   <tr>" & _
      "   </tr>" & _
      "  </table>" & _
      " </div>" & _
      " <table cellpadding=0 cellspacing=0>" & _
      "   <tr>" & _
      "    <td>" & _
      "    </td>" & _
      "    <td valign=center>" & _
      "     <objbutton class='copy'></objbutton>" & _
      "    </td>" & _
      "   </tr>" & _
      "  </table>" & _
      " </td>" & _
      " </tr>" & _
      " <tr style='height:28'>" & _
      " </tr>" & _
      " <tr style='mso-yfti-irow:9;height:14.2pt'>" & _
      "  <td width='33%' colspan=3 style='width:40.52%;border:solid windowtext 1.0pt;mso-border-top-alt:solid windowtext 1.5pt;mso-border-left-alt:solid windowtext .5pt;mso-border-alt:solid windowtext .5pt;background:silver;padding:0in 5.4pt 0in 5.4pt;" & _
      "  height:14.2pt' valign=top>" & _
      "  <p align=center style='text-align:center;font-family:verdana;font-size:8;color:windowtext;'>Description</p>" & _
      " </td>" & _
      "  <td width='19%' valign='top' rowspan=1 style='width:20%;border-top:none;border-left:none;border-bottom:solid windowtext 1.5pt;border-right:solid windowtext 1.5pt;mso-border-alt:solid windowtext .5pt;padding:0in 5.4pt 0in 5.4pt;" & _
      "  height:14.2pt'>" & _
      "  <p style='font-family:verdana;font-size:8;color:windowtext;'>[DESCRIPTION]" & _
      " </td>" & _
      "</tr>" & _
      "<tr style='mso-yfti-irow:13;mso-yfti-lastrow:yes;height:163.3pt'>" & _
      " <td width='25%' colspan=2 style='width:26%;border-top:none;border-left:solid windowtext 1.0pt;border-bottom:solid windowtext 1.0pt;border-right:none;mso-border-top-alt:solid windowtext .5pt;mso-border-alt:solid windowtext .5pt;height:163.3pt' valign=top>" & _
      "  <div style='mso-element:markup;color:windowtext;font-size:8pt;height:100%;" & _
      "  width:100%;'>" & _
      "  <div style='mso-element:markup;padding:0in 5.4pt 0in 5.4pt;height:100%;" & _
      "  position:relative;'>" & _
      "  <fieldset>" & _
      "  <font face=Verdana style='color:black;font-size:8'>" & _
      "  <legend align=center valign=middle><b><span style='font-weight:normal'>Address Book</span></b></legend>" & _
      " <div style='mso-element:markup;font-color:black;font-size:8pt;font-weight:normal;" & _
      "  font-style:normal;font-variant:normal;font-family:verdana;width:100%;'>" & _
      "  [COMPANY]" & _
      "  <br>[ADRSCODE]" & _
      "  <br>[ADDRESS1]" & _
      "  <br>[ADDRESS2]" & _
      "  <br>[ADDRESS3]" & _
      " </div> " & _
      " </font>" & _
      " </fieldset>" & _
      " </div>" & _
      " </div>" & _
      " </td>" & _
      " <td width='17%' valign='top' colspan=3 style='width:24%;border-top:none;border-left:none;border-bottom:solid windowtext 1.0pt;border-right:solid windowtext 1.0pt;mso-border-alt:solid windowtext .5pt;padding:0in 5.4pt 0in 5.4pt;" & _
      "  height:163.3pt'>" & _
      "    <div style='mso-element:markup;padding:0in 5.4pt 0in 5.4pt;height:100%;'>" & _
      "    <div style='mso-element:markup;color:windowtext;font-size:8pt;height:100%;" & _
      "    width:100%;'>" & _
      "        <div style='mso-element:markup;padding:0in 5.4pt 0in 5.4pt;height:100%;" & _
      "    position:relative;'>" & _
      "        <fieldset>" & _
      "            <font face=Verdana style='color:black;font-size:8'>" & _
      "            <legend align=center valign=middle><b><span style='font-weight:bold;'> Maximum Ship Time</span></b></legend>" & _
      "<div style='mso-element:markup;font-color:black;font-size:8pt;font-weight:normal;font-style:normal;font-variant:normal;width:100%;'>" & _
      "Process Time [PROCESSTIME]" & _
      "<br>Lead Time [LEADTIME]" & _
      "<br>Calendar Days" & _
      "<br>" & _
      "<br><b class=cdata><p style='text-align:left;font-size:10;font-family:verdana,arial,sans-serif;margin-top:0;margin-bottom:0;line-height:.5em;'>"

      ' This piece is appended directly after the first, so its opening text continues the b
      ' class=cdata element and p element left open at the end of the previous string. The pieces
      ' form the intended markup only when joined in this order. It closes the Maximum Ship Time
      ' fieldset, opens the Documents fieldset, and writes a header row of nine columns: No, Doc
      ' ID, Type, Document, Document Date, Post Date, Bach No, Status and Customer. Each +=
      ' creates a new string, which costs little here with only three pieces.
      strTemplate += _
      "</center></b>" & _
      "</div>" & _
      "</fieldset>" & _
      "<fieldset>" & _
      "<font face=Verdana style='color:black;font-size:8'>" & _
      "<legend align=center valign=middle> <b><span style='font-weight:bold;'>Documents</span></b></legend>" & _
      "<div style='mso-element:markup;font-color:black;font-size:8pt;font-weight:normal;font-style:normal;font-variant:normal;width:100%;'>" & _
      "<table align=center width=95% border=1 cellspacing=0 cellpading=0 style='margin-top:0;margin-bottom:0;font-size:10;color:black;font-family:verdana,arial,sans-serif;'>" & _
      "<tr>" & _
      "<td align=center> <b class=cdata><p style='text-align:center;font-size:9;font-family:verdana,arial,sans-serif;margin-top:0;margin-bottom:0;line-height:.5em;'>No</b> </td>" & _
      "<td align=center> <b class=cdata><p style='text-align:center;font-size:9;font-family:verdana,arial,sans-serif;margin-top:0;margin-bottom:0;line-height:.5em;'>Doc ID</b> </td>" & _
      "<td align=center> <b class=cdata><p style='text-align:center;font-size:9;font-family:verdana,arial,sans-serif;margin-top:0;margin-bottom:0;line-height:.5em;'>Type</b> </td>" & _
      "<td align=center> <b class=cdata><p style='text-align:center;font-size:9;font-family:verdana,arial,sans-serif;margin-top:0;margin-bottom:0;line-height:.5em;'>Document</b> </td>" & _
      "<td align=center> <b class=cdata><p style='text-align:center;font-size:9;font-family:verdana,arial,sans-serif;margin-top:0;margin-bottom:0;line-height:.5em;'>Document Date</b> </td>" & _
      "<td align=center> <b class=cdata><p style='text-align:center;font-size:9;font-family:verdana,arial,sans-serif;margin-top:0;margin-bottom:0;line-height:.5em;'>Post Date</b> </td>" & _
      "<td align=center> <b class=cdata><p style='text-align:center;font-size:9;font-family:verdana,arial,sans-serif;margin-top:0;margin-bottom:0;line-height:.5em;'>Bach No</b> </td>" & _
      "<td align=center> <b class=cdata><p style='text-align:center;font-size:9;font-family:verdana,arial,sans-serif;margin-top:0;margin-bottom:0;line-height:.5em;'>Status</b> </td>" & _
      "<td align=center> <b class=cdata><p style='text-align:center;font-size:9;font-family:verdana,arial,sans-serif;margin-top:0;margin-bottom:0;line-height:.5em;'>Customer</b> </td>" & _
      "</tr>" & _
      "</tr>[DOCUMENTTABLE]"

      ' Last piece. It opens with </table>, which closes the Documents table immediately after the
      ' [DOCUMENTTABLE] token that ended the previous piece. Whatever takes that token's place
      ' becomes the body of the nine-column table, so rows put there need nine cells each to line
      ' up under the header. The piece then closes the Documents fieldset and the middle cell's
      ' wrapping divs. It adds the ACCOUNT ASSIGNMENTS cell with seven labelled tokens, from Accts
      ' Receivable Idx [FNDITMCA] through Usage VAT Idx [USGVARIDX], each on its own line.
      strTemplate += _
      "</table>" & _
      "</div>" & _
      " </fieldset>" & _
      "        </div>" & _
      "    </div>" & _
      "</div>" & _
      " </td>" & _
      " <td width='17%' valign='top' colspan=1 style='width:24%;border-top:none;border-left:none;border-bottom:solid windowtext 1.0pt;border-right:solid windowtext 1.0pt;mso-border-alt:solid windowtext .5pt;padding:0in 5.4pt 0in 5.4pt;" & _
      " height:163.3pt'>" & _
      "  <div style='mso-element:markup;padding:0in 5.4pt 0in 5.4pt;height:100%;'>" & _
      "  <div style='mso-element:markup;color:windowtext;font-size:8pt;height:100%;" & _
      "  width:100%;'>" & _
      "  <div style='mso-element:markup;padding:0in 5.4pt 0in 5.4pt;height:100%;" & _
      "  position:relative;'>" & _
      "      <fieldset>" & _
      "  <font face=Verdana style='color:black;font-size:8'>" & _
      "          <legend align=center valign=middle><b>ACCOUNT ASSIGNMENTS</b></legend>" & _
      " <div style='mso-element:markup;font-color:black;font-size:8pt;font-weight:normal;" & _
      "  font-style:normal;font-variant:normal;font-family:verdana,arial,sans-serif;font-size:8;width:100%;'>" & _
      " Accts Receivable Idx [FNDITMCA]" & _
      "  <br>Cash Account idx [INVINIDX]" & _
      "  <br>Sales Account idx [SLSACTIX]" & _
      "  <br>Markup Account idx [MRKDNIDX]" & _
      "  <br>Purchase Price Var Idx [PURPVIDX]" & _
      "  <br>Rate VAT Idx [RTVARIDX]" & _
      "  <br>Usage VAT Idx [USGVARIDX]" & _
      " </div>" & _
      "  </fieldset>" & _
      "  </div>" & _
      " </div>" & _
      " </div>" & _
      " </td>" & _
      "</tr>" & _
      "</table>"

      ' strTemplate is whole only after the second +=. Moving this call earlier, or inserting a
      ' new piece after it, would hand over markup cut off inside the Documents table. A new
      ' section belongs before this line and must respect where the previous piece left its tags
      ' open.
      CO_HtmlToClipBoard(strTemplate)
    Catch
      ' The exception is rethrown as caught, with its original stack trace. Nothing is logged,
      ' retried or restored here. If Clipboard.Clear succeeded before the failure, the clipboard
      ' stays empty.
      Throw
    End Try

  End Sub 'CO_GetSiteMaintenanceTemplate

  ''' <summary>
  ''' Produces the site/bin maintenance form, whose layout follows the item class form more than the
  ''' site form. The Site ID row puts [LOCNCODE] and [LOCNDSCR] in separate cells, and the checkbox
  ''' column spans two rows. The sixth checkbox label is plain BINTYPE: without brackets. Address
  ''' Book pairs each plain label, such as COMPANY, with its bracketed token, such as [COMPANY].
  ''' Maximum Ship Time adds Bin lines for [BINTYPE], [BINTYPE2] and [BINTYPE3]. The ACCOUNT
  ''' ASSIGNMENTS block holds an empty div and no tokens. The whole string is one expression.
  ''' </summary>
  Public Shared Sub CO_GetSiteBinMaintenanceTemplate()
    ' This is the same rethrow-only Try as the other two subs. No cleanup runs on failure, so the
    ' clipboard ends either empty or holding this template, never a mix.
    Try
      ' Once this line runs, whatever the clipboard held before is gone, whether or not the rest
      ' of the sub succeeds. Callers that must keep earlier clipboard content have to read it
      ' before calling.
      Clipboard.Clear()

      ' The marker comment here uses CO_sWNSiteBinMaint in place of the other subs' form values,
      ' followed by the same bracketed assembly version. The plain words COMPANY, ADRSCODE and
      ' ADDRESS1 to ADDRESS3 are literal labels, not tokens, because they lack brackets. Replacing
      ' [COMPANY] therefore leaves the label COMPANY visible above its value. The same holds for
      ' the BINTYPE: checkbox label, which stays as written, while [BINTYPE] in the Maximum Ship
      ' Time block is a token. The page style block matches the item class template.
      Dim strTemplate As String = _
      "<html>" & _
      "<style>" & _
      "@page Section1" & _
      "	{size:841.7pt 595.45pt;" & _
      "	mso-page-orientation:landscape;" & _
      "	margin:53.85pt 56.7pt 28.35pt 56.7pt;" & _
      "	header:.15pt;" & _
      "	footer:56.7pt;" & _
      "	mso-header-margin:.15pt;" & _
      "	mso-footer-margin:14.2pt;" & _
      "	mso-paper-source	:0;}" & _
      "	div.Section1" & _
      "	{page:Section1;}" & _
      "	table#hrdftrtbl" & _
      "	{margin:0in 0in 0in 900in;" & _
      "	width:1px;" & _
      "	height:1px;" & _
      "	overflow:hidden;}" & _
      "</style>" & _
      "<body class=Section1 style='tab-interval:36.0pt'>" & _
      "<!--" & CO_advTitaniumGP_TitaniumGP.CO_sWNSiteBinMaint & _
      "<" & System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString & ">-->" & _
      "<div>" & _
      "<table border='1' style='border-collapse:collapse;border:none;mso-border-alt:solid windowtext .5pt;mso-yfti-tbllook:480;mso-padding-alt:0in 5.4pt 0in 5.4pt;color:windowtext'>" & _
      " <tr style='mso-yfti-irow:0;mso-yfti-firstrow:yes;height:14.2pt'>" & _
      " <td width=33% colspan='3' style='width:49.53%;border:solid windowtext 1.0pt;mso-border-alt:solid windowtext .5pt;padding:0in 5.4pt 0in 5.4pt;height:14.2pt'>" & _
      " <p align='center' style='text-align:center;font-family:verdana;font-size:8;color:windowtext;'>Style# </p>" & _
      " </td>" & _
      " <td width=20% valign='center' colspan='2' style='width:21.53%;border:solid windowtext 1.0pt;mso-border-left-alt:solid windowtext .5pt;background:#BFBFBF;mso-shading:solid gray;mso-pattern:solid black;padding:0in 5.4pt 0in 5.4pt;height:14.2pt'>" & _
      " <p align='center' style='text-align:center;font-family:verdana;font-size:8;color:windowtext;'>SITE/BIN MAINTENANCE FORM</P>" & _
      " </td>" & _
      " </tr>" & _
      " <tr style='mso-yfti-irow:0;mso-yfti-firstrow:yes;height:14.2pt'>" & _
      " <td width='13%' colspan='2' style='width:13.53%;border:solid windowtext 1.0pt;mso-border-top-alt:solid windowtext .5pt;mso-border-left-alt:solid windowtext .5pt;mso-border-alt:solid windowtext .5pt;background:silver;padding:0in 5.4pt 0in 5.4pt;height:14.2pt' valign='top'>" & _
      " <p style='font-family:verdana;font-size:8;color:windowtext;'>Site ID</p>" & _
      " </td>" & _
      " <td width='10%' style='width:10%;border-top:solid windowtext 1.0pt;border-left:none;border-bottom:solid windowtext 1.5pt;border-right:solid windowtext 1.0pt;mso-border-top-alt:solid windowtext .5pt;mso-border-alt:solid windowtext .5pt;padding:0in 5.4pt 0in 5.4pt;height:14.2pt' valign='top'>" & _
      " <p style='font-family:verdana;font-size:8;color:windowtext;'>[LOCNCODE]</p>" & _
      " </td>" & _
      " <td width='10%' colspan='4' style='width:10%;border-top:solid windowtext 1.0pt;border-left:none;border-bottom:solid windowtext 1.5pt;border-right:solid windowtext 1.0pt;padding:0in 5.4pt 0in 5.4pt;height:14.2pt' valign='center'>" & _
      " <p style='font-family:verdana;font-size:8;color:windowtext;'>[LOCNDSCR]</p>" & _
      " </td>" & _
      " <td width='2%' style='border-left:none;width:2%;border-top:none;' valign='center'>" & _
      " </td>" & _
      " </tr>" & _
      " <tr height='28'>" & _
      " <td valign='top' align='center' rowspan='2' colspan='2' width='13.53%' style='width:21.53%;border-top:none;border-bottom:solid windowtext 1.0pt;border-left:solid windowtext .5pt;border-right:solid windowtext .5pt;background:silver;font-size:8;height:28' nowrap>" & _
      " <div align='center' style='display:inline;'>" & _
      " <table cellpadding='0' cellspacing='0'>" & _
      " <tr>" & _
      " <td width='28' nowrap>" & _
      " <font face='Verdana' style='color:black;font-size:8'>[Fax]</td>" & _
      " <td width='9' nowrap><input type='checkbox' name='chkSite' val='0' style='border:none;'></td>" & _
      " </tr>" & _
      " <tr>" & _
      " <td width='28' nowrap>" & _
      " <font face='Verdana' style='color:black;font-size:8'>[Contact Name]</td>" & _
      " <td width='9' nowrap><input type='checkbox' name='chkCategory' val='0' style='border:none;'></td>" & _
      " </tr>" & _
      " <tr>" & _
      " <td width='28' nowrap>" & _
      " <font face='Verdana' style='color:black;font-size:8'>[Telephone 1]</td>" & _
      " <td width='9' nowrap><input type='checkbox' name='chkItemNumber' val='0' style='border:none;'></td>" & _
      " </tr>" & _
      " <tr>" & _
      " <td width='28' nowrap>" & _
      " <font face='Verdana' style='color:black;font-size:8'>[Telephone 2]</td>" & _
      " <td width='9' nowrap><input type='checkbox' name='chkItemDescription' val='0' style='border:none;'></td>" & _
      " </tr>" & _
      " <tr>" & _
      " <td width='28' nowrap>" & _
      " <font face='Verdana' style='color:black;font-size:8'>[E-Mail Address]</td>" & _
      " <td width='9' nowrap><input type='checkbox' name='chkBaseUOFM' val='0' style='border:none;'></td>" & _
      " </tr>" & _
      " <tr>" & _
      " <td width='28' nowrap>" & _
      " <font face='Verdana' style='color:black;font-size:8'>BINTYPE:</td>" & _
      " <td width='9' nowrap>" & _
      " <div><input type='checkbox' name='chkWareHouse' val='0' style='border:none;'></div>" & _
      " </td>" & _
      " </tr>" & _
      " <tr>" & _
      " </tr>" & _
      " </table>" & _
      " </div>" & _
      " <table cellpadding='0' cellspacing='0'>" & _
      " <tr>" & _
      " <td>" & _
      " </td>" & _
      " <td valign='center'>" & _
      " <objbutton class='copy'></objbutton>" & _
      " </td>" & _
      " </tr>" & _
      " </table>" & _
      " </td>" & _
      " </tr>" & _
      " <tr style='mso-yfti-irow:0;mso-yfti-firstrow:yes;height:14.2pt'>" & _
      " </tr>" & _
      " <tr style='mso-yfti-irow:9;height:14.2pt'>" & _
      " <td width='33%' colspan='3' style='width:40.52%;border:solid windowtext 1.0pt;mso-border-top-alt:solid windowtext 1.5pt;mso-border-left-alt:solid windowtext .5pt;mso-border-alt:solid windowtext .5pt;background:silver;padding:0in 5.4pt 0in 5.4pt;height:14.2pt' valign='top'>" & _
      " <p align='center' style='text-align:center;font-family:verdana;font-size:8;color:windowtext;'>Description</p>" & _
      " </td>" & _
      " <td width='19%' valign='top' rowspan='1' style='width:20%;border-top:none;border-left:none;border-bottom:solid windowtext 1.5pt;border-right:solid windowtext 1.5pt;mso-border-alt:solid windowtext .5pt;padding:0in 5.4pt 0in 5.4pt;height:14.2pt'>" & _
      " <p style='font-family:verdana;font-size:8;color:windowtext;'>[DESCRIPTION]</p>" & _
      " </td>" & _
      " </tr>" & _
      "<tr style='mso-yfti-irow:13;mso-yfti-lastrow:yes;height:163.3pt'>" & _
      " <td width='25%' colspan='2' style='width:26%;border-top:none;border-left:solid windowtext 1.0pt;border-bottom:solid windowtext 1.0pt;border-right:none;mso-border-top-alt:solid windowtext .5pt;mso-border-alt:solid windowtext .5pt;height:163.3pt' valign='top'>" & _
      " <div style='mso-element:markup;color:windowtext;font-size:8pt;height:100%;width:100%;'>" & _
      " <div style='mso-element:markup;padding:0in 5.4pt 0in 5.4pt;height:100%;position:relative;'>" & _
      " <fieldset>" & _
      " <font face='Verdana' style='color:black;font-size:8'>" & _
      " <legend align='center' valign='middle'><b><span style='font-weight:normal'>Address Book</span></b></legend>" & _
      " <div style='mso-element:markup;font-color:black;font-size:8pt;font-weight:normal;font-style:normal;font-variant:normal;font-family:verdana;width:100%;'>" & _
      " COMPANY" & _
      " <br>[COMPANY]" & _
      " <br>ADRSCODE" & _
      " <br>[ADRSCODE]" & _
      " <br>ADDRESS1" & _
      " <br>[ADDRESS1]" & _
      " <br>ADDRESS2" & _
      " <br>[ADDRESS2]" & _
      " <br>ADDRESS3" & _
      " <br>[ADDRESS3]" & _
      " </div>" & _
      " </font>" & _
      " </fieldset>" & _
      " </div>" & _
      " </div>" & _
      " </td>" & _
      " <td width='17%' valign='top' colspan='3' style='width:24%;border-top:none;border-left:none;border-bottom:solid windowtext 1.0pt;border-right:solid windowtext 1.0pt;mso-border-alt:solid windowtext .5pt;padding:0in 5.4pt 0in 5.4pt;height:163.3pt'>" & _
      " <div style='mso-element:markup;padding:0in 5.4pt 0in 5.4pt;height:100%;'>" & _
      " <div style='mso-element:markup;color:windowtext;font-size:8pt;height:100%;width:100%;'>" & _
      " <div style='mso-element:markup;padding:0in 5.4pt 0in 5.4pt;height:100%;position:relative;'>" & _
      " <fieldset>" & _
      " <font face='Verdana' style='color:black;font-size:8'>" & _
      " <legend align='center' valign='middle'><b><span style='font-weight:bold;'> Maximum Ship Time</span></b></legend>" & _
      " <div style='mso-element:markup;font-color:black;font-size:8pt;font-weight:normal;font-style:normal;font-variant:normal;width:100%;'>" & _
      " Process Time [PROCESSTIME]" & _
      " <br>Lead Time [LEADTIME]" & _
      " <br>Calendar Days" & _
      " <br>" & _
      " <br>" & _
      " Bin [BINTYPE]" & _
      " <br>Bin [BINTYPE2]" & _
      " <br>Bin [BINTYPE3]" & _
      " </div>" & _
      " </div>" & _
      " </div>" & _
      " </div>" & _
      " </div>" & _
      " </td>" & _
      " <td width='17%' valign='top' colspan='1' style='width:24%;border-top:none;border-left:none;border-bottom:solid windowtext 1.0pt;border-right:solid windowtext 1.0pt;mso-border-alt:solid windowtext .5pt;padding:0in 5.4pt 0in 5.4pt;height:163.3pt'>" & _
      " <div style='mso-element:markup;padding:0in 5.4pt 0in 5.4pt;height:100%;'>" & _
      " <div style='mso-element:markup;color:windowtext;font-size:8pt;height:100%;width:100%;'>" & _
      " <div style='mso-element:markup;padding:0in 5.4pt 0in 5.4pt;height:100%;position:relative;'>" & _
      " <fieldset>" & _
      " <font face='Verdana' style='color:black;font-size:8'>" & _
      " <legend align='center' valign='middle'><b>ACCOUNT ASSIGNMENTS</b></legend>" & _
      " <div style='mso-element:markup;font-color:black;font-size:8pt;font-weight:normal;font-style:normal;font-variant:normal;font-family:verdana;font-size:8;width:100%;'>" & _
      "</div>" & _
      "</fieldset>" & _
      "</div>" & _
      "</div>" & _
      "</div>" & _
      "</td>" & _
      "</tr>" & _
      "</table>"

      ' The finished string goes to CO_HtmlToClipBoard in a single call. Its CO_sWNSiteBinMaint
      ' marker, its title text and its token set tell it apart from the other two templates, which
      ' share the same page style and much of the same table skeleton.
      CO_HtmlToClipBoard(strTemplate)
    Catch
      ' The exception is rethrown unchanged with its stack trace. Nothing is logged or retried
      ' here, so the caller decides how a failed copy is reported.
      Throw
    End Try

  End Sub 'CO_GetSiteBinMaintenanceTemplate

End Class 'CO_advTitaniumGP_tgpPasteTemplates
End Namespace
