' Prepares the elastic window designer when the form first loads. It fills an image list with tab
' icons and shows their keys in an owner-drawn combo box, and gives the same list to the demo tab
' control. It then builds a three-level tree: module roots, the fixed set of windows under each
' module, and, under those, the elastic windows read from the database. The order matters, because
' nodes name icons by image key and each level is found by the key of the level above. A failure
' at any step skips the rest and shows one error box.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports Microsoft.Dexterity.ApplicationTypes
Imports Microsoft.Dexterity.Bridge
Imports System.Drawing.Image
Imports A.CO_advTitaniumGP_TitaniumGP

Namespace A
Partial Public Class CO_advTitaniumGP_frmElasticDesigner
    Inherits System.Windows.Forms.Form

#Region " Form Load "

    ''' <summary>
    ''' Raised once through MyBase.Load, before the form is first shown. All setup runs in this
    ''' handler, so controls laid out by the designer are populated here, not in the constructor.
    ''' </summary>
    Private Sub frmElasticDesigner_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' One outer Try covers every step below. Any exception stops the load at that point, so
        ' the image list, combo box or tree can be left part-filled, and the rest of the setup
        ' does not run.
        Try

            '------------------------------------------------------------------------------------------------------------------
            'Panel Designer Allowdrop
            '------------------------------------------------------------------------------------------------------------------
            CO_panelDesigner.AllowDrop = True

            '------------------------------------------------------------------------------------------------------------------
            'Add Images To ImageList
            '------------------------------------------------------------------------------------------------------------------

            CO_ilTabImages.Images.Add("0_arrow_right", CO_advTitaniumGP_My_Resources_Resources.tab_arrow_right)
            ' Each image is stored under a string key, and other code refers to images by that
            ' key. The combo box lists these keys, and the tree nodes below name their icon with
            ' literals such as "27_icon_home" and "101_Field_Edit". Renaming a key here means
            ' changing every literal that uses it, or the matching node loses its icon.
            CO_ilTabImages.Images.Add("1_arrow_down", CO_advTitaniumGP_My_Resources_Resources.tab_arrow_down)
            CO_ilTabImages.Images.Add("2_arrow_left", CO_advTitaniumGP_My_Resources_Resources.tab_arrow_left)
            CO_ilTabImages.Images.Add("3_arrow_up", CO_advTitaniumGP_My_Resources_Resources.tab_arrow_up)
            ' The numeric prefix on each key follows the order the images are added. The keys are
            ' read back in that same order to fill the combo box, so the prefix also sets where
            ' each entry sits in the drop-down list.
            CO_ilTabImages.Images.Add("4_calendar", CO_advTitaniumGP_My_Resources_Resources.tab_calendar)
            CO_ilTabImages.Images.Add("5_file_acrobat", CO_advTitaniumGP_My_Resources_Resources.tab_file_acrobat)
            CO_ilTabImages.Images.Add("6_file_font", CO_advTitaniumGP_My_Resources_Resources.tab_file_font)
            CO_ilTabImages.Images.Add("7_file_font_truetype", CO_advTitaniumGP_My_Resources_Resources.tab_file_font_truetype)
            CO_ilTabImages.Images.Add("8_flag_blue", CO_advTitaniumGP_My_Resources_Resources.tab_flag_blue)
            CO_ilTabImages.Images.Add("9_flag_green", CO_advTitaniumGP_My_Resources_Resources.tab_flag_green)
            CO_ilTabImages.Images.Add("10_flag_orange", CO_advTitaniumGP_My_Resources_Resources.tab_flag_orange)
            CO_ilTabImages.Images.Add("11_flag_red", CO_advTitaniumGP_My_Resources_Resources.tab_flag_red)
            CO_ilTabImages.Images.Add("12_flag_white", CO_advTitaniumGP_My_Resources_Resources.tab_flag_white)
            CO_ilTabImages.Images.Add("13_folder", CO_advTitaniumGP_My_Resources_Resources.tab_folder)
            CO_ilTabImages.Images.Add("14_folder_delete", CO_advTitaniumGP_My_Resources_Resources.tab_folder_delete)
            CO_ilTabImages.Images.Add("15_folder_lock", CO_advTitaniumGP_My_Resources_Resources.tab_folder_lock)
            CO_ilTabImages.Images.Add("16_folder_new", CO_advTitaniumGP_My_Resources_Resources.tab_folder_new)
            CO_ilTabImages.Images.Add("17_folder_page", CO_advTitaniumGP_My_Resources_Resources.tab_folder_page)
            ' "18_icon_accept" begins the run of general icons. Like the rest, it can be picked
            ' from the combo box for a designed tab even though no node in the tree uses it.
            CO_ilTabImages.Images.Add("18_icon_accept", CO_advTitaniumGP_My_Resources_Resources.tab_icon_accept)
            CO_ilTabImages.Images.Add("19_icon_airmail", CO_advTitaniumGP_My_Resources_Resources.tab_icon_airmail)
            CO_ilTabImages.Images.Add("20_icon_alert", CO_advTitaniumGP_My_Resources_Resources.tab_icon_alert)
            CO_ilTabImages.Images.Add("21_icon_attachment", CO_advTitaniumGP_My_Resources_Resources.tab_icon_attachment)
            CO_ilTabImages.Images.Add("22_icon_clock", CO_advTitaniumGP_My_Resources_Resources.tab_icon_clock)
            CO_ilTabImages.Images.Add("23_icon_download", CO_advTitaniumGP_My_Resources_Resources.tab_icon_download)
            CO_ilTabImages.Images.Add("24_icon_email", CO_advTitaniumGP_My_Resources_Resources.tab_icon_email)
            CO_ilTabImages.Images.Add("25_icon_extension", CO_advTitaniumGP_My_Resources_Resources.tab_icon_extension)
            CO_ilTabImages.Images.Add("26_icon_favourites", CO_advTitaniumGP_My_Resources_Resources.tab_icon_favourites)
            ' "27_icon_home" is used by both the PO root and the setup root below, so one image
            ' serves more than one node.
            CO_ilTabImages.Images.Add("27_icon_home", CO_advTitaniumGP_My_Resources_Resources.tab_icon_home)
            CO_ilTabImages.Images.Add("28_icon_info", CO_advTitaniumGP_My_Resources_Resources.tab_icon_info)
            CO_ilTabImages.Images.Add("29_icon_key", CO_advTitaniumGP_My_Resources_Resources.tab_icon_key)
            CO_ilTabImages.Images.Add("30_icon_link", CO_advTitaniumGP_My_Resources_Resources.tab_icon_link)
            CO_ilTabImages.Images.Add("31_icon_mail", CO_advTitaniumGP_My_Resources_Resources.tab_icon_mail)
            CO_ilTabImages.Images.Add("32_icon_monitor_mac", CO_advTitaniumGP_My_Resources_Resources.tab_icon_monitor_mac)
            CO_ilTabImages.Images.Add("33_icon_monitor_pc", CO_advTitaniumGP_My_Resources_Resources.tab_icon_monitor_pc)
            CO_ilTabImages.Images.Add("34_icon_network", CO_advTitaniumGP_My_Resources_Resources.tab_icon_network)
            ' "35_icon_package" is the icon of the IN module root built further down.
            CO_ilTabImages.Images.Add("35_icon_package", CO_advTitaniumGP_My_Resources_Resources.tab_icon_package)
            CO_ilTabImages.Images.Add("36_icon_package_get", CO_advTitaniumGP_My_Resources_Resources.tab_icon_package_get)
            CO_ilTabImages.Images.Add("37_icon_package_open", CO_advTitaniumGP_My_Resources_Resources.tab_icon_package_open)
            CO_ilTabImages.Images.Add("38_icon_padlock", CO_advTitaniumGP_My_Resources_Resources.tab_icon_padlock)
            CO_ilTabImages.Images.Add("39_icon_security", CO_advTitaniumGP_My_Resources_Resources.tab_icon_security)
            CO_ilTabImages.Images.Add("40_icon_settings", CO_advTitaniumGP_My_Resources_Resources.tab_icon_settings)
            ' "41_icon_user" is the icon of the HR module root.
            CO_ilTabImages.Images.Add("41_icon_user", CO_advTitaniumGP_My_Resources_Resources.tab_icon_user)
            CO_ilTabImages.Images.Add("42_icon_wand", CO_advTitaniumGP_My_Resources_Resources.tab_icon_wand)
            CO_ilTabImages.Images.Add("43_icon_world", CO_advTitaniumGP_My_Resources_Resources.tab_icon_world)
            CO_ilTabImages.Images.Add("44_icon_world_dynamic", CO_advTitaniumGP_My_Resources_Resources.tab_icon_world_dynamic)
            CO_ilTabImages.Images.Add("45_image", CO_advTitaniumGP_My_Resources_Resources.tab_image)
            CO_ilTabImages.Images.Add("46_image_new", CO_advTitaniumGP_My_Resources_Resources.tab_image_new)
            ' "47_interface_dialog" is only one entry in the picker. The tree's GL root uses
            ' "74_page_edit" instead.
            CO_ilTabImages.Images.Add("47_interface_dialog", CO_advTitaniumGP_My_Resources_Resources.tab_interface_dialog)
            CO_ilTabImages.Images.Add("48_interface_installer", CO_advTitaniumGP_My_Resources_Resources.tab_interface_installer)
            CO_ilTabImages.Images.Add("49_list_comments", CO_advTitaniumGP_My_Resources_Resources.tab_list_comments)
            CO_ilTabImages.Images.Add("50_list_components", CO_advTitaniumGP_My_Resources_Resources.tab_list_components)
            CO_ilTabImages.Images.Add("51_list_errors", CO_advTitaniumGP_My_Resources_Resources.tab_list_errors)
            CO_ilTabImages.Images.Add("52_list_extensions", CO_advTitaniumGP_My_Resources_Resources.tab_list_extensions)
            CO_ilTabImages.Images.Add("53_list_images", CO_advTitaniumGP_My_Resources_Resources.tab_list_images)
            CO_ilTabImages.Images.Add("54_list_keys", CO_advTitaniumGP_My_Resources_Resources.tab_list_keys)
            CO_ilTabImages.Images.Add("55_list_links", CO_advTitaniumGP_My_Resources_Resources.tab_list_links)
            CO_ilTabImages.Images.Add("56_list_packages", CO_advTitaniumGP_My_Resources_Resources.tab_list_packages)
            CO_ilTabImages.Images.Add("57_list_security", CO_advTitaniumGP_My_Resources_Resources.tab_list_security)
            CO_ilTabImages.Images.Add("58_list_settings", CO_advTitaniumGP_My_Resources_Resources.tab_list_settings)
            CO_ilTabImages.Images.Add("59_list_users", CO_advTitaniumGP_My_Resources_Resources.tab_list_users)
            CO_ilTabImages.Images.Add("60_list_world", CO_advTitaniumGP_My_Resources_Resources.tab_list_world)
            CO_ilTabImages.Images.Add("61_note", CO_advTitaniumGP_My_Resources_Resources.tab_note)
            CO_ilTabImages.Images.Add("62_note_delete", CO_advTitaniumGP_My_Resources_Resources.tab_note_delete)
            CO_ilTabImages.Images.Add("63_note_new", CO_advTitaniumGP_My_Resources_Resources.tab_note_new)
            CO_ilTabImages.Images.Add("64_page", CO_advTitaniumGP_My_Resources_Resources.tab_page)
            CO_ilTabImages.Images.Add("65_page_alert", CO_advTitaniumGP_My_Resources_Resources.tab_page_alert)
            CO_ilTabImages.Images.Add("66_page_attachment", CO_advTitaniumGP_My_Resources_Resources.tab_page_attachment)
            CO_ilTabImages.Images.Add("67_page_bookmark", CO_advTitaniumGP_My_Resources_Resources.tab_page_bookmark)
            CO_ilTabImages.Images.Add("68_page_component", CO_advTitaniumGP_My_Resources_Resources.tab_page_component)
            CO_ilTabImages.Images.Add("69_page_cross", CO_advTitaniumGP_My_Resources_Resources.tab_page_cross)
            CO_ilTabImages.Images.Add("70_page_delete", CO_advTitaniumGP_My_Resources_Resources.tab_page_delete)
            CO_ilTabImages.Images.Add("71_page_deny", CO_advTitaniumGP_My_Resources_Resources.tab_page_deny)
            CO_ilTabImages.Images.Add("72_page_down", CO_advTitaniumGP_My_Resources_Resources.tab_page_down)
            CO_ilTabImages.Images.Add("73_page_dynamic", CO_advTitaniumGP_My_Resources_Resources.tab_page_dynamic)
            ' "74_page_edit" is the key the GL root node names as its image.
            CO_ilTabImages.Images.Add("74_page_edit", CO_advTitaniumGP_My_Resources_Resources.tab_page_edit)
            CO_ilTabImages.Images.Add("75_page_extension", CO_advTitaniumGP_My_Resources_Resources.tab_page_extension)
            CO_ilTabImages.Images.Add("76_page_favourites", CO_advTitaniumGP_My_Resources_Resources.tab_page_favourites)
            CO_ilTabImages.Images.Add("77_page_find", CO_advTitaniumGP_My_Resources_Resources.tab_page_find)
            CO_ilTabImages.Images.Add("78_page_java", CO_advTitaniumGP_My_Resources_Resources.tab_page_java)
            CO_ilTabImages.Images.Add("79_page_key", CO_advTitaniumGP_My_Resources_Resources.tab_page_key)
            CO_ilTabImages.Images.Add("80_page_left", CO_advTitaniumGP_My_Resources_Resources.tab_page_left)
            CO_ilTabImages.Images.Add("81_page_link", CO_advTitaniumGP_My_Resources_Resources.tab_page_link)
            CO_ilTabImages.Images.Add("82_page_lock", CO_advTitaniumGP_My_Resources_Resources.tab_page_lock)
            CO_ilTabImages.Images.Add("83_page_new", CO_advTitaniumGP_My_Resources_Resources.tab_page_new)
            CO_ilTabImages.Images.Add("84_page_next", CO_advTitaniumGP_My_Resources_Resources.tab_page_next)
            CO_ilTabImages.Images.Add("85_page_package", CO_advTitaniumGP_My_Resources_Resources.tab_page_package)
            CO_ilTabImages.Images.Add("86_page_prev", CO_advTitaniumGP_My_Resources_Resources.tab_page_prev)
            CO_ilTabImages.Images.Add("87_page_right", CO_advTitaniumGP_My_Resources_Resources.tab_page_right)
            CO_ilTabImages.Images.Add("88_page_sound", CO_advTitaniumGP_My_Resources_Resources.tab_page_sound)
            CO_ilTabImages.Images.Add("89_page_tag_red", CO_advTitaniumGP_My_Resources_Resources.tab_page_tag_red)
            CO_ilTabImages.Images.Add("90_page_text", CO_advTitaniumGP_My_Resources_Resources.tab_page_text)
            CO_ilTabImages.Images.Add("91_page_text_delete", CO_advTitaniumGP_My_Resources_Resources.tab_page_text_delete)
            CO_ilTabImages.Images.Add("92_page_tick", CO_advTitaniumGP_My_Resources_Resources.tab_page_tick)
            CO_ilTabImages.Images.Add("93_page_up", CO_advTitaniumGP_My_Resources_Resources.tab_page_up)
            CO_ilTabImages.Images.Add("94_page_url", CO_advTitaniumGP_My_Resources_Resources.tab_page_url)
            CO_ilTabImages.Images.Add("95_page_user_dark", CO_advTitaniumGP_My_Resources_Resources.tab_page_user_dark)
            CO_ilTabImages.Images.Add("96_page_user_light", CO_advTitaniumGP_My_Resources_Resources.tab_page_user_light)
            CO_ilTabImages.Images.Add("97_page_video", CO_advTitaniumGP_My_Resources_Resources.tab_page_video)
            CO_ilTabImages.Images.Add("98_page_wizard", CO_advTitaniumGP_My_Resources_Resources.tab_page_wizard)
            CO_ilTabImages.Images.Add("99_table", CO_advTitaniumGP_My_Resources_Resources.tab_table)
            ' The "tab_" resources end with "100_tables". The next key points at a resource named
            ' differently, but it is stored and listed the same way.
            CO_ilTabImages.Images.Add("100_tables", CO_advTitaniumGP_My_Resources_Resources.tab_tables)
            ' "101_Field_Edit" uses the Field_Edit resource rather than a "tab_" one. The RM, MS
            ' and MO module roots below all use this key as their icon.
            CO_ilTabImages.Images.Add("101_Field_Edit", CO_advTitaniumGP_My_Resources_Resources.Field_Edit)
            ' Adding "102_table_delete" last keeps every earlier key at the same position, so
            ' combo box entries and tree icon literals for keys 0 to 101 are unchanged. That makes
            ' 103 adds in all, keys 0 through 102.
            CO_ilTabImages.Images.Add("102_table_delete", CO_advTitaniumGP_My_Resources_Resources.tab_table_delete)

            ' The array has one slot per image now in the list. After the 103 adds above, its
            ' indexes run 0 to 102, which is why the loop bound below uses Count - 1.
            Dim CO_sImageArr(CO_ilTabImages.Images.Count - 1) As String
            ' Images.Keys is read by position. Entry CO_i is the key of the image at index CO_i,
            ' so index 0 gives the first key added and index 102 the last.
            For CO_i = 0 To CO_ilTabImages.Images.Count - 1
                ' ToString turns each stored key into the plain text that the combo box holds and
                ' that the draw handler is given back for each item.
                CO_sImageArr(CO_i) = CO_ilTabImages.Images.Keys(CO_i).ToString
            Next
            ' AddRange inserts all keys in one call and keeps the array's order, so the drop-down
            ' order matches the order the images were added.
            CO_cmbTabImage.Items.AddRange(CO_sImageArr)
            ' With an owner-draw mode, the combo box paints nothing by itself. DrawItem fires for
            ' each visible entry and is where the image for that key is drawn.
            AddHandler CO_cmbTabImage.DrawItem, AddressOf CO_cmbtabimage_DrawItem
            ' MeasureItem fires for each item only because DrawMode is set to OwnerDrawVariable
            ' below. In that mode the handler gives each item's height, and ItemHeight alone does
            ' not.
            AddHandler CO_cmbTabImage.MeasureItem, AddressOf CO_cmbtabimage_MeasureItem
            ' DropDownList stops the user from typing text, so the selected value is always one of
            ' the image keys added above.
            CO_cmbTabImage.DropDownStyle = ComboBoxStyle.DropDownList
            ' OwnerDrawVariable, not OwnerDrawFixed, makes WinForms raise MeasureItem and lets
            ' each entry size itself from the image list.
            CO_cmbTabImage.DrawMode = DrawMode.OwnerDrawVariable
            ' The item height matches the icon height, so each entry has room for one full image.
            ' For example, a 16 by 16 list gives 16-pixel rows.
            CO_cmbTabImage.ItemHeight = CO_ilTabImages.ImageSize.Height
            ' The width is the icon width plus 18 pixels. With a 16-pixel icon, the box becomes 34
            ' pixels wide, so the closed combo box shows little more than the picked image.
            CO_cmbTabImage.Width = CO_ilTabImages.ImageSize.Width + 18
            ' At most 10 entries show at once, and the rest of the 103 keys are reached by
            ' scrolling the drop-down.
            CO_cmbTabImage.MaxDropDownItems = 10

            '------------------------------------------------------------------------------------------------------------------
            'Tab Imagelist
            '------------------------------------------------------------------------------------------------------------------
            CO_tabControlDemo.ImageList = CO_ilTabImages

            '------------------------------------------------------------------------------------------------------------------
            'PanelDesigner
            '------------------------------------------------------------------------------------------------------------------
            CO_panelDesigner.HorizontalScroll.Visible = True
            ' Both the visible and enabled flags of the horizontal scroll bar are set, so the
            ' designer panel can scroll sideways when dropped controls extend past its right edge.
            CO_panelDesigner.HorizontalScroll.Enabled = True

            '------------------------------------------------------------------------------------------------------------------
            'Blank Property Grid
            '------------------------------------------------------------------------------------------------------------------
            CO_propGrid.SelectedObject = Nothing

            '------------------------------------------------------------------------------------------------------------------
            'LoadTree
            '------------------------------------------------------------------------------------------------------------------
            CO_tvElasticWindows.Nodes.Clear()
            ' One TreeNode variable is reused for every node created below. Each Add returns the
            ' new node, and its Tag is set on the next line before the variable is overwritten.
            Dim CO_tnElasticType As TreeNode
            ' Root nodes use their caption both as key and as text. Later lookups such as
            ' Nodes(CO_GPModule_POCaption) find a root by that key, so the key must not change
            ' between here and the code that reads it back.
            CO_tnElasticType = CO_tvElasticWindows.Nodes.Add(CO_GPModule_POCaption, CO_GPModule_POCaption, "27_icon_home")
            ' Every root gets CO_FlagsDesign.BO_flg003 as its Tag. Fixed window children get
            ' BO_flg004, and loaded elastic windows get their full object name. The Tag alone
            ' therefore tells which of the three levels a node is on.
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg003

            ' The setup root is created here. Its two children are added only after all ten roots
            ' exist, since the child code looks the root up by key.
            CO_tnElasticType = CO_tvElasticWindows.Nodes.Add(CO_GPModuleSetupCaption, CO_GPModuleSetupCaption, "27_icon_home")
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg003

            ' The GL root uses a different icon from the first two roots. Its four fixed window
            ' children are attached further down.
            CO_tnElasticType = CO_tvElasticWindows.Nodes.Add(CO_GPModule_GLCaption, CO_GPModule_GLCaption, "74_page_edit")
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg003

            ' The PR root gets no fixed window children here. When database rows are loaded, the
            ' window-level lookup under PR finds nothing, so any rows for that module are skipped.
            CO_tnElasticType = CO_tvElasticWindows.Nodes.Add(CO_GPModule_PRCaption, CO_GPModule_PRCaption, "25_icon_extension")
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg003

            ' The IN root later gets nine fixed window children, the most of any root except POP
            ' and RM.
            CO_tnElasticType = CO_tvElasticWindows.Nodes.Add(CO_GPModule_INCaption, CO_GPModule_INCaption, "35_icon_package")
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg003

            ' The HR root's icon comes from "41_icon_user". Six window children are attached
            ' below.
            CO_tnElasticType = CO_tvElasticWindows.Nodes.Add(CO_GPModule_HRCaption, CO_GPModule_HRCaption, "41_icon_user")
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg003

            ' The POP root later receives eleven fixed window children.
            CO_tnElasticType = CO_tvElasticWindows.Nodes.Add(CO_GPModule_POPCaption, CO_GPModule_POPCaption, "4_calendar")
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg003

            ' The RM root gets the largest set of fixed children, fourteen in all. It shares the
            ' "101_Field_Edit" icon with the MS and MO roots.
            CO_tnElasticType = CO_tvElasticWindows.Nodes.Add(CO_GPModule_RMCaption, CO_GPModule_RMCaption, "101_Field_Edit")
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg003

            ' The MS root receives exactly one fixed child, the RMA entry window.
            CO_tnElasticType = CO_tvElasticWindows.Nodes.Add(CO_GPModule_MSCaption, CO_GPModule_MSCaption, "101_Field_Edit")
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg003

            ' The MO root, the last root added, later gets five window children.
            CO_tnElasticType = CO_tvElasticWindows.Nodes.Add(CO_GPModule_MOCaption, CO_GPModule_MOCaption, "101_Field_Edit")
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg003

            ' Child nodes are added with Add(key, text). The key is the window caption with
            ' CO_sElasticCaptionExtender removed, and the text shown is the full caption. The
            ' database loop strips the same extender before looking a window up, so both sides
            ' produce the same key. Looking up a root that does not exist returns Nothing, and the
            ' Add call then throws into the outer Catch.
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModuleSetupCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNCompanySetup.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNCompanySetup)
            ' BO_flg004 marks this node as a fixed window type, not a module and not a saved
            ' elastic window.
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModuleSetupCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNInternetAddress.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNInternetAddress)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004

            ' The same payment-terms window is added again under RM further down. Node keys only
            ' need to be unique within one parent, so each copy is found through its own module's
            ' root.
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_POCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNSYPaymentTerms.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNSYPaymentTerms)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_POCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNUserSetup.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNUserSetup)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004

            ' GL's children follow the same pattern as the rest: the key without the extender and
            ' the text with it. One missing or misspelled caption only affects that one window's
            ' lookup.
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_GLCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNAccountMaintenance.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNAccountMaintenance)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_GLCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNTransactionEntry.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNTransactionEntry)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_GLCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNJEInquiry.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNJEInquiry)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_GLCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNAATrxDimCodeMnt.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNAATrxDimCodeMnt)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004

            ' All nine IN children are looked up through the IN root each time, not through a
            ' stored node. Each line therefore depends on CO_GPModule_INCaption still matching the
            ' key given when the root was created.
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_INCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNItemMaintenance.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNItemMaintenance)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_INCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNItemQuantitiesMaintenance.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNItemQuantitiesMaintenance)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_INCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransactionEntry.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransactionEntry)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_INCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransferEntry.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransferEntry)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_INCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNSiteMaintenance.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNSiteMaintenance)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_INCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNItemResourcePlanning.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNItemResourcePlanning)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_INCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNSiteBinMaint.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNSiteBinMaint)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_INCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNItemInquiry.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNItemInquiry)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_INCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNRecSerialTransactionEntry.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNRecSerialTransactionEntry)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004

            ' HR's six children follow. Their keys must match what CO_GetGPWindowfromElasticObj
            ' returns after the extender is stripped, or saved windows for HR will not attach.
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_HRCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeMaintenance.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeMaintenance)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_HRCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeDeduction.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeDeduction)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_HRCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeBenefit.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeBenefit)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_HRCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeInquiry.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeInquiry)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_HRCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNHRDiscipline.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNHRDiscipline)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_HRCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNHRApplicant.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNHRApplicant)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004

            ' POP's eleven fixed windows start here. Three of these calls use separate captions
            ' for open and historic void windows, so each gets its own key.
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_POPCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNVendorMaintenance.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNVendorMaintenance)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_POPCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNVendorAddressMaintenance.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNVendorAddressMaintenance)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_POPCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNPayablesTransactionEntry.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNPayablesTransactionEntry)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_POPCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNPayablesTransactionEntryDist.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNPayablesTransactionEntryDist)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_POPCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNVoidHistoric.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNVoidHistoric)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_POPCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNVoidOpen.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNVoidOpen)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_POPCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNPayablesTransactionInq.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNPayablesTransactionInq)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_POPCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNEditPayablesCheckBatch.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNEditPayablesCheckBatch)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_POPCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNPurchaseOrderEntry.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNPurchaseOrderEntry)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_POPCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNPOPInvoices.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNPOPInvoices)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_POPCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNReceivingsTransactionEntry.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNReceivingsTransactionEntry)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004

            ' RM's fourteen fixed windows start here. The list includes a second copy of the
            ' payment-terms caption that is also under PO.
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_RMCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerMaintenance.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerMaintenance)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_RMCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerAddressMaintenance.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerAddressMaintenance)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_RMCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerItemMaintenance.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerItemMaintenance)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_RMCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNReceivablesTransactionEntry.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNReceivablesTransactionEntry)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_RMCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNReceivablesTransactionInquiry.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNReceivablesTransactionInquiry)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_RMCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNRMCashApply.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNRMCashApply)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_RMCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNSalesProspectMaintenance.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNSalesProspectMaintenance)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_RMCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionEntry.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionEntry)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_RMCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionInquiry.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionInquiry)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_RMCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNSalespersonMaintenance.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNSalespersonMaintenance)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_RMCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTerritoryMaintenance.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTerritoryMaintenance)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_RMCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNCollectionsMaint.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNCollectionsMaint)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            ' This is the second payment-terms child. Rows whose module resolves to RM attach
            ' here, and rows resolving to PO attach to the copy under PO.
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_RMCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNSYPaymentTerms.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNSYPaymentTerms)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_RMCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNSalesSerialEntry.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNSalesSerialEntry)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004

            ' MS has just this one fixed child. Database rows for any other MS window fail the
            ' window lookup and are skipped.
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_MSCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNRMAEntry.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNRMAEntry)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004

            ' MO's five fixed children complete the static tree. After this point every key that
            ' the loading loop can match already exists.
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_MOCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNMOEntry.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNMOEntry)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_MOCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNMRPItemInquiry.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNMRPItemInquiry)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_MOCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNMRPWorkbench.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNMRPWorkbench)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_MOCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNMFGBillOfMaterialsView.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNMFGBillOfMaterialsView)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004
            CO_tnElasticType = CO_tvElasticWindows.Nodes(CO_GPModule_MOCaption).Nodes.Add(CO_advTitaniumGP_TitaniumGP.CO_sWNMFGBillOfMaterialsEntry.Replace(CO_advTitaniumGP_TitaniumGP.CO_sElasticCaptionExtender, ""), CO_advTitaniumGP_TitaniumGP.CO_sWNMFGBillOfMaterialsEntry)
            CO_tnElasticType.Tag = CO_FlagsDesign.BO_flg004

            '------------------------------------------------------------------------------------------------------------------
            ' Load Current Windows
            '------------------------------------------------------------------------------------------------------------------
            Dim CO_cmdElasticWindows As New SqlCommand
            Dim CO_connElasticWindows As New SqlConnection
            ' CO_sModule and CO_sGPWindow are set to empty first. On each row they are overwritten
            ' before they are tested.
            Dim CO_sModule As String
            Dim CO_sGPWindow As String
            Dim CO_sWindowName As String
            Dim CO_sSQL_Temp As String
            CO_sModule = ""
            CO_sGPWindow = ""
            ' The query text comes from a shared constant. The loop only reads the column named by
            ' CO_Company_ElasticObjectName, and each row's value there is one elastic window's
            ' full object name.
            CO_sSQL_Temp = CO_advTitaniumGP_TitaniumGP_Classes.CO_Physical_sqlID_2099_Module_Active_Elastics
            ' CO_sConnOpen(True) runs before CO_sConn is assigned to the command, because
            ' ExecuteReader needs an open connection and throws if it is closed.
            CO_sConnOpen(True)
            CO_cmdElasticWindows.Connection = CO_sConn
            CO_cmdElasticWindows.CommandType = CommandType.Text
            CO_cmdElasticWindows.CommandText = CO_sSQL_Temp
            Dim CO_dr As SqlDataReader
            ' ExecuteReader streams rows forward only. The reader keeps CO_sConn busy until it is
            ' closed in the Finally block below.
            CO_dr = CO_cmdElasticWindows.ExecuteReader()
            Dim CO_tnNode As TreeNode
            ' The inner Try has no Catch. A failing row still closes the reader, and the exception
            ' then reaches the outer handler's message box.
            Try
                While CO_dr.Read()
                    ' The module key is derived from the object name. It must equal one of the
                    ' root captions to pass the lookup two lines below.
                    CO_sModule = CO_GetModulefromElasticObj(CO_dr.Item(CO_Company_ElasticObjectName.ToString))
                    ' ToString is applied before Replace, so a null or DBNull result would need
                    ' special handling first. Removing CO_sElasticCaptionExtender here produces
                    ' the same key form used for child nodes when the tree was built.
                    CO_sGPWindow = CO_GetGPWindowfromElasticObj(CO_dr.Item(CO_Company_ElasticObjectName.ToString)).ToString.Replace(CO_sElasticCaptionExtender, "")
                    ' A row where either derived value is empty is skipped without adding a node.
                    If CO_sModule <> "" And CO_sGPWindow <> "" Then
                        ' The TreeNodeCollection string indexer returns Nothing for an unknown
                        ' key. AndAlso stops the second lookup from running on a missing root, so
                        ' a row whose module or window is not in the fixed tree is skipped and
                        ' does not throw.
                        If CO_tvElasticWindows.Nodes.Item(CO_sModule) IsNot Nothing AndAlso CO_tvElasticWindows.Nodes.Item(CO_sModule).Nodes.Item(CO_sGPWindow) IsNot Nothing Then
                            ' The displayed name is the stored object name with one segment cut
                            ' out: CO_sElasticCaptionExtenderRemove, then the right-trimmed window
                            ' caption, then CO_sElasticClosingParanthesis. If the stored name is N
                            ' followed by that segment, the node text becomes just N. If the
                            ' segment does not appear exactly, the full stored name is shown
                            ' instead.
                            CO_sWindowName = Replace(CO_dr.Item(CO_Company_ElasticObjectName.ToString).ToString, CO_sElasticCaptionExtenderRemove & RTrim(Replace(CO_sGPWindow, CO_sElasticCaptionExtender, "")) & CO_sElasticClosingParanthesis, "")
                            ' Elastic window nodes are added by text only, with no key. Two saved
                            ' windows with the same name under one window type therefore both
                            ' appear as separate nodes.
                            CO_tnNode = CO_tvElasticWindows.Nodes.Item(CO_sModule).Nodes.Item(CO_sGPWindow).Nodes.Add(CO_sWindowName)
                            ' The Tag keeps the full, untrimmed object name from the row.
                            ' Comparisons and later loads can then use the exact stored value and
                            ' not the shortened text.
                            CO_tnNode.Tag = CO_dr.Item(CO_Company_ElasticObjectName.ToString)
                            ' A bold font copied from the tree's own font sets saved elastic
                            ' windows apart from the plain module and window-type nodes above
                            ' them.
                            CO_tnNode.NodeFont = New Font(CO_tvElasticWindows.Font, FontStyle.Bold)
                            ' The node whose Tag equals CO_ElasticWindow becomes selected. If
                            ' several rows match, each one replaces the last, so the final match
                            ' in reader order is the one left selected.
                            If CO_tnNode.Tag = CO_ElasticWindow Then
                                CO_tvElasticWindows.SelectedNode = CO_tnNode
                            End If
                        End If
                    End If
                End While
            Finally
                ' CO_sConn takes the designer's next commands (selecting a window node) only once
                ' this reader is closed, also when a row read above throws.
                CO_dr.Close()
            End Try

            ' The count is refreshed only after every row has been read and the reader closed, so
            ' it reflects the finished tree.
            CO_ShowTreeCount()
            ' The status text is set to ready only on a full load. An exception skips this line
            ' and leaves the previous status text showing.
            CO_tsStatusBar.Text = CO_sReady

        Catch ex As Exception
            ' Every failure in the load, including a failure to open the connection, a query error
            ' or a missing root key, ends here. The user sees the exception message under the
            ' CO_sTitaniumServicesTitle caption, and the form stays open with whatever had loaded
            ' by then.
            MessageBox.Show(ex.Message, CO_sTitaniumServicesTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

End Class
End Namespace
