Namespace App

    ''' <summary>
    ''' App's name for the screenshot window (the search box's diary command, the configuration's tool
    ''' button): the same window as A's Control Desk screenshots, which it is.
    ''' </summary>
    Friend Class ScreenShotForm
        Inherits A.CO_advTitaniumGP_frmScreenShots
    End Class

End Namespace
