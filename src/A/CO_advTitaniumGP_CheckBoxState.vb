Namespace A
    Friend Enum CO_advTitaniumGP_CheckBoxState
        ''' <summary>
        ''' Numbered from zero, so an unassigned variable of this type holds this member.
        ''' </summary>
        CO_None
        CO_Unchecked
        CO_Checked
        CO_Indeterminate
    End Enum
End Namespace
