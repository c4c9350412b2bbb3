Namespace App

    ''' <summary>
    ''' App's name for the scanner window that an extension window's scan button opens (OpenFileView):
    ''' the same window as A's scanner, which it is. The caller notes which extension window the scan
    ''' is for (ExtensionFormName) and whether it goes to the window's files or its picture (ScanTarget: FILES or PHOTO).
    ''' </summary>
    Friend Class FileViewPanel
        Inherits A.CO_advTitaniumGP_frmScan

        Public ExtensionFormName As String = ""
        Public ScanTarget As String = ""
    End Class

End Namespace
