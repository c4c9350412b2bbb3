Namespace App
    ''' <summary>
    ''' Status of a licence row (AddInSettings.Status, the licence form's License.Status). Zero is the
    ''' good state: LookupHandlers saves a key whose status is 0 and applies its features when it is
    ''' Active; LicenseForm accepts a key whose status is Valid.
    ''' </summary>
    Friend Enum LicenseStatus
        Valid = 0
        Active = 0
        Expired = 1
        Trial = 2
        Enterprise = 3
        Cds = 4
    End Enum
End Namespace
