' Holds one window's settings and references as a mutable record of private fields, each exposed
' through a public property whose getter returns the field and whose setter overwrites it. No
' member checks a value, reads one field to set another, raises events or calls into the Dexterity
' objects it stores. Any meaning of the values, and any order in which they must be filled, comes
' from the code that sets and reads them. Until a setter runs, string and object fields are
' Nothing, Boolean fields are False and Int32 fields are 0.
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications

Namespace A


    ''' <summary>
    ''' The explicit Inherits Object changes nothing, since every class already derives from Object.
    ''' No constructor is declared, so New takes no arguments and leaves every field at its default
    ''' until callers assign the properties one by one.
    ''' </summary>
    Public Class CO_advTitaniumGP_TGPWindow
        Inherits Object


        ''' <summary>
        ''' The three leading string fields start as Nothing, not as empty strings. Code that calls
        ''' string methods on them before they are assigned would meet a null reference.
        ''' </summary>
        Private CO_dResourceName As String

        Private CO_dWindowTitle As String

        Private CO_dGPVersion As String

        ''' <summary>
        ''' The three Dexterity Bridge fields start as Nothing. Nothing in this class fills them, so
        ''' a caller must assign them before any code dereferences them.
        ''' </summary>
        Private CO_dGPForm As DictionaryForm

        Private CO_dGPWindow As Window

        Private CO_dGPScrollWindow As ScrollingWindow

        ''' <summary>
        ''' The field's type comes from the SmartList namespace. It is independent of the form and
        ''' window fields above, and setting one leaves the others unchanged.
        ''' </summary>
        Private CO_dGPLookUp As SmartList.SmartListForms

        ''' <summary>
        ''' The field only stores whatever instance is assigned. This class never creates, shows,
        ''' closes or disposes it, so that work belongs to the code that sets it.
        ''' </summary>
        Private CO_dElasticWindow As CO_advTitaniumGP_frmElastic

        ''' <summary>
        ''' The four EventHandler fields only hold delegates. Assigning one does not attach it to
        ''' any event, and overwriting or clearing it here does not detach a handler that was added
        ''' elsewhere.
        ''' </summary>
        Private CO_dExtendHandler As EventHandler

        Private CO_dExcelHandler As EventHandler

        Private CO_dPasteHandler As EventHandler

        Private CO_dGridHandler As EventHandler

        ''' <summary>
        ''' The six key-name strings are separate slots with no ordering or uniqueness rule. Two of
        ''' them may hold the same text, and any of them may stay Nothing.
        ''' </summary>
        Private CO_dKeyName1 As String

        Private CO_dKeyName2 As String

        Private CO_dKeyName3 As String

        Private CO_dKeyName4 As String

        Private CO_dKeyName5 As String

        Private CO_dKeyName6 As String

        ''' <summary>
        ''' The Boolean fields from here on are independent flags that default to False. No setter
        ''' in this class clears or sets another flag as a side effect.
        ''' </summary>
        Private CO_dAutoLoad As Boolean

        Private CO_dSender As DictionaryForm

        Private CO_dIsExtended As Boolean

        ''' <summary>
        ''' The flag is never reset by this class, so a caller that sets it to True must also set it
        ''' back to False.
        ''' </summary>
        Private CO_dInProgress As Boolean

        Private CO_dIsModified As Boolean

        ''' <summary>
        ''' No range is enforced. Zero, negative numbers or Int32.MinValue are stored exactly as
        ''' given, so any bounds must be checked by the code that uses the value.
        ''' </summary>
        Private CO_dElasticSize As Int32

        Private CO_dEnableCopy As Boolean

        Private CO_dEnablePaste As Boolean

        Private CO_dEnableElastic As Boolean

        Private CO_dEnableNextID As Boolean

        Private CO_dHasLineDetail As Boolean

        Private CO_dHasAlert As Boolean

        ''' <summary>
        ''' These two strings are stored separately from the six key-name fields above. Changing one
        ''' has no effect on the others.
        ''' </summary>
        Private CO_dKeyLine As String

        Private CO_dKeyField As String

        Private CO_dInSystemDB As Boolean

        Private CO_dDictionary As String

        ''' <summary>
        ''' The field defaults to 0 and is not incremented or validated here, so any counting
        ''' happens in the callers.
        ''' </summary>
        Private CO_dLineSequence As Int32

        Private CO_dLineDescriptor As String

        Private CO_dTGPRemember As Boolean

        Private CO_dTGPRememberKey As String

        ''' <summary>
        ''' The three table-name strings are never checked against a database. Any text, or Nothing,
        ''' is accepted.
        ''' </summary>
        Private CO_dMainTable As String

        Private CO_dScrollTable As String

        Private CO_dAttribTable As String

        Private CO_dAddressCheck As Boolean

        Private CO_dPowerBI As Boolean

        Private CO_dHasLineItemSeq As Boolean

        ''' <summary>
        ''' The field is independent of the flag above it. For example, setting CO_HasLineItemSeq to
        ''' False leaves a previously stored value such as 2 in place until it is overwritten.
        ''' </summary>
        Private CO_dWhichLineItemSeq As Int32

        ''' <summary>
        ''' The flag keeps its value after being read, so once set to True it stays True for every
        ''' later reader until a caller assigns False.
        ''' </summary>
        Private CO_dCancelWindowClose As Boolean

        ''' <summary>
        ''' Each property from here on follows one pattern: the getter returns the field, and the
        ''' setter assigns Value to it. The parentheses around the return value only group the
        ''' expression and do not copy or convert it.
        ''' </summary>
        Public Property CO_ResourceName() As String
            Get
                Return (CO_dResourceName)
            End Get
            Set(ByVal Value As String)
                CO_dResourceName = Value
            End Set
        End Property

        Public Property CO_WindowTitle() As String
            Get
                Return (CO_dWindowTitle)
            End Get
            Set(ByVal Value As String)
                CO_dWindowTitle = Value
            End Set
        End Property

        Public Property CO_GPVersion() As String
            Get
                Return (CO_dGPVersion)
            End Get
            Set(ByVal Value As String)
                CO_dGPVersion = Value
            End Set
        End Property

        ''' <summary>
        ''' The getter returns exactly what was last assigned, or Nothing if nothing was assigned.
        ''' Callers should test for Nothing before using the form.
        ''' </summary>
        Public Property CO_GPForm() As DictionaryForm
            Get
                Return (CO_dGPForm)
            End Get
            Set(ByVal Value As DictionaryForm)
                CO_dGPForm = Value
            End Set
        End Property

        Public Property CO_GPWindow() As Window
            Get
                Return (CO_dGPWindow)
            End Get
            Set(ByVal Value As Window)
                CO_dGPWindow = Value
            End Set
        End Property

        Public Property CO_GPScrollWindow() As ScrollingWindow
            Get
                Return (CO_dGPScrollWindow)
            End Get
            Set(ByVal Value As ScrollingWindow)
                CO_dGPScrollWindow = Value
            End Set
        End Property

        Public Property CO_GPLookUp() As SmartList.SmartListForms
            Get
                Return (CO_dGPLookUp)
            End Get
            Set(ByVal Value As SmartList.SmartListForms)
                CO_dGPLookUp = Value
            End Set
        End Property

        Public Property CO_ElasticWindow() As CO_advTitaniumGP_frmElastic
            Get
                Return (CO_dElasticWindow)
            End Get
            Set(ByVal Value As CO_advTitaniumGP_frmElastic)
                CO_dElasticWindow = Value
            End Set
        End Property

        ''' <summary>
        ''' Reading this property returns the stored delegate as is. Invoking it when nothing was
        ''' assigned would fail, because the default is Nothing.
        ''' </summary>
        Public Property CO_ExtendHandler() As EventHandler
            Get
                Return (CO_dExtendHandler)
            End Get
            Set(ByVal Value As EventHandler)
                CO_dExtendHandler = Value
            End Set
        End Property

        Public Property CO_ExcelHandler() As EventHandler
            Get
                Return (CO_dExcelHandler)
            End Get
            Set(ByVal Value As EventHandler)
                CO_dExcelHandler = Value
            End Set
        End Property

        Public Property CO_PasteHandler() As EventHandler
            Get
                Return (CO_dPasteHandler)
            End Get
            Set(ByVal Value As EventHandler)
                CO_dPasteHandler = Value
            End Set
        End Property

        Public Property CO_GridHandler() As EventHandler
            Get
                Return (CO_dGridHandler)
            End Get
            Set(ByVal Value As EventHandler)
                CO_dGridHandler = Value
            End Set
        End Property


        ''' <summary>
        ''' Setting the same value twice simply overwrites it. No change detection or notification
        ''' exists, so other code learns of a new value only by reading the property again.
        ''' </summary>
        Public Property CO_KeyName1() As String
            Get
                Return (CO_dKeyName1)
            End Get
            Set(ByVal Value As String)
                CO_dKeyName1 = Value
            End Set
        End Property

        Public Property CO_KeyName2() As String
            Get
                Return (CO_dKeyName2)
            End Get
            Set(ByVal Value As String)
                CO_dKeyName2 = Value
            End Set
        End Property

        Public Property CO_KeyName3() As String
            Get
                Return (CO_dKeyName3)
            End Get
            Set(ByVal Value As String)
                CO_dKeyName3 = Value
            End Set
        End Property

        Public Property CO_KeyName4() As String
            Get
                Return (CO_dKeyName4)
            End Get
            Set(ByVal Value As String)
                CO_dKeyName4 = Value
            End Set
        End Property

        Public Property CO_KeyName5() As String
            Get
                Return (CO_dKeyName5)
            End Get
            Set(ByVal Value As String)
                CO_dKeyName5 = Value
            End Set
        End Property

        Public Property CO_KeyName6() As String
            Get
                Return (CO_dKeyName6)
            End Get
            Set(ByVal Value As String)
                CO_dKeyName6 = Value
            End Set
        End Property


        ''' <summary>
        ''' A Boolean property can never hold a third state. An unassigned property reads as False,
        ''' which looks the same as an explicit False.
        ''' </summary>
        Public Property CO_AutoLoad() As Boolean
            Get
                Return (CO_dAutoLoad)
            End Get
            Set(ByVal Value As Boolean)
                CO_dAutoLoad = Value
            End Set
        End Property

        Public Property CO_Sender() As DictionaryForm
            Get
                Return (CO_dSender)
            End Get
            Set(ByVal Value As DictionaryForm)
                CO_dSender = Value
            End Set
        End Property

        Public Property CO_IsExtended() As Boolean
            Get
                Return (CO_dIsExtended)
            End Get
            Set(ByVal Value As Boolean)
                CO_dIsExtended = Value
            End Set
        End Property

        Public Property CO_InProgress() As Boolean
            Get
                Return (CO_dInProgress)
            End Get
            Set(ByVal Value As Boolean)
                CO_dInProgress = Value
            End Set
        End Property


        ''' <summary>
        ''' The setter does not compare the new value with the old one. Assigning False while the
        ''' flag is already False is a no-op in effect but still runs the assignment.
        ''' </summary>
        Public Property CO_IsModified() As Boolean
            Get
                Return (CO_dIsModified)
            End Get
            Set(ByVal Value As Boolean)
                CO_dIsModified = Value
            End Set
        End Property

        ''' <summary>
        ''' The blank line inside this getter has no effect. The property returns the stored Int32
        ''' unchanged, with 0 as the default.
        ''' </summary>
        Public Property CO_ElasticSize() As Int32
            Get

                Return (CO_dElasticSize)
            End Get
            Set(ByVal Value As Int32)
                CO_dElasticSize = Value
            End Set
        End Property

        Public Property CO_EnableCopy() As Boolean
            Get
                Return (CO_dEnableCopy)
            End Get
            Set(ByVal Value As Boolean)
                CO_dEnableCopy = Value
            End Set
        End Property

        Public Property CO_EnablePaste() As Boolean
            Get
                Return (CO_dEnablePaste)
            End Get
            Set(ByVal Value As Boolean)
                CO_dEnablePaste = Value
            End Set
        End Property

        Public Property CO_EnableElastic() As Boolean
            Get
                Return (CO_dEnableElastic)
            End Get
            Set(ByVal Value As Boolean)
                CO_dEnableElastic = Value
            End Set
        End Property

        Public Property CO_EnableNextID() As Boolean
            Get
                Return (CO_dEnableNextID)
            End Get
            Set(ByVal Value As Boolean)
                CO_dEnableNextID = Value
            End Set
        End Property

        Public Property CO_HasLineDetail() As Boolean
            Get
                Return (CO_dHasLineDetail)
            End Get
            Set(ByVal Value As Boolean)
                CO_dHasLineDetail = Value
            End Set
        End Property

        Public Property CO_HasAlert() As Boolean
            Get
                Return (CO_dHasAlert)
            End Get
            Set(ByVal Value As Boolean)
                CO_dHasAlert = Value
            End Set
        End Property

        Public Property CO_KeyLine() As String
            Get
                Return (CO_dKeyLine)
            End Get
            Set(ByVal Value As String)
                CO_dKeyLine = Value
            End Set
        End Property


        Public Property CO_KeyField() As String
            Get
                Return (CO_dKeyField)
            End Get
            Set(ByVal Value As String)
                CO_dKeyField = Value
            End Set
        End Property

        Public Property CO_InSystemDB() As Boolean
            Get
                Return (CO_dInSystemDB)
            End Get
            Set(ByVal Value As Boolean)
                CO_dInSystemDB = Value
            End Set
        End Property

        Public Property CO_Dictionary() As String
            Get
                Return (CO_dDictionary)
            End Get
            Set(ByVal Value As String)
                CO_dDictionary = Value
            End Set
        End Property

        ''' <summary>
        ''' No overflow can occur here, because the setter stores whatever Int32 it receives. Any
        ''' arithmetic that produces the value happens in the caller.
        ''' </summary>
        Public Property CO_LineSequence() As Int32
            Get
                Return (CO_dLineSequence)
            End Get
            Set(ByVal Value As Int32)
                CO_dLineSequence = Value
            End Set
        End Property

        Public Property CO_LineDescriptor() As String
            Get
                Return (CO_dLineDescriptor)
            End Get
            Set(ByVal Value As String)
                CO_dLineDescriptor = Value
            End Set
        End Property

        Public Property CO_TGPRemember() As Boolean
            Get
                Return (CO_dTGPRemember)
            End Get
            Set(ByVal Value As Boolean)
                CO_dTGPRemember = Value
            End Set
        End Property

        ''' <summary>
        ''' The key string is independent of the CO_TGPRemember flag. Either can be set without the
        ''' other, and this class does not require both to agree.
        ''' </summary>
        Public Property CO_TGPRememberKey() As String
            Get
                Return (CO_dTGPRememberKey)
            End Get
            Set(ByVal Value As String)
                CO_dTGPRememberKey = Value
            End Set
        End Property

        Public Property CO_MainTable() As String
            Get
                Return (CO_dMainTable)
            End Get
            Set(ByVal Value As String)
                CO_dMainTable = Value
            End Set
        End Property

        Public Property CO_ScrollTable() As String
            Get
                Return (CO_dScrollTable)
            End Get
            Set(ByVal Value As String)
                CO_dScrollTable = Value
            End Set
        End Property

        Public Property CO_AttribTable() As String
            Get
                Return (CO_dAttribTable)
            End Get
            Set(ByVal Value As String)
                CO_dAttribTable = Value
            End Set
        End Property

        Public Property CO_AddressCheck() As Boolean
            Get
                Return (CO_dAddressCheck)
            End Get
            Set(ByVal Value As Boolean)
                CO_dAddressCheck = Value
            End Set
        End Property

        Public Property CO_PowerBI() As Boolean
            Get
                Return (CO_dPowerBI)
            End Get
            Set(ByVal Value As Boolean)
                CO_dPowerBI = Value
            End Set
        End Property

        Public Property CO_HasLineItemSeq() As Boolean
            Get
                Return (CO_dHasLineItemSeq)
            End Get
            Set(ByVal Value As Boolean)
                CO_dHasLineItemSeq = Value
            End Set
        End Property

        ''' <summary>
        ''' The getter and setter pass the Int32 straight through, so a caller that writes 3 reads 3
        ''' back until another assignment replaces it.
        ''' </summary>
        Public Property CO_WhichLineItemSeq() As Int32
            Get
                Return (CO_dWhichLineItemSeq)
            End Get
            Set(ByVal Value As Int32)
                CO_dWhichLineItemSeq = Value
            End Set
        End Property

        ''' <summary>
        ''' Assigning this property only records the flag. Nothing here cancels or intercepts a
        ''' close, so it has an effect only if other code reads it at the right moment.
        ''' </summary>
        Public Property CO_CancelWindowClose() As Boolean
            Get
                Return (CO_dCancelWindowClose)
            End Get
            Set(ByVal Value As Boolean)
                CO_dCancelWindowClose = Value
            End Set
        End Property

    End Class

End Namespace
