Option Compare Text

Namespace A
Public Class CO_advTitaniumGP_tgpRegistration

#Region "Private Data"
  'sets up a standard Base32 character lkup table
  Private Const CO_B32Map As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ234567"
  ' option provdes an array for holding the registers
  Private CO_State(206) As Long
  'used when evaluating even or odd bytes
  Private Const CO_OFFSET_4 As Long = 2 ^ 32
  Private Const CO_MAXINT_4 As Integer = 2 ^ 31 - 1
  Private CO_ByteCounter As Long
  Private CO_ByteBuffer(63) As Byte

  'left rotate byte values
  Private Const CO_S11 As Integer = 7
  Private Const CO_S12 As Integer = 12
  Private Const CO_S13 As Integer = 17
  Private Const CO_S14 As Integer = 22
  Private Const CO_S21 As Integer = 5
  Private Const CO_S22 As Integer = 9
  Private Const CO_S23 As Integer = 14
  Private Const CO_S24 As Integer = 20
  Private Const CO_S31 As Integer = 4
  Private Const CO_S32 As Integer = 11
  Private Const CO_S33 As Integer = 16
  Private Const CO_S34 As Integer = 23
  Private Const CO_S41 As Integer = 6
  Private Const CO_S42 As Integer = 10
  Private Const CO_S43 As Integer = 15
  Private Const CO_S44 As Integer = 21
#End Region

#Region "Public Key Code Functions"
  ' takes company, product and bitfield input and returns an key string
#Region "Key Code Generation"
  ''' <summary>
  ''' Derives a key from the lowercased company and product names plus the low 16 bits of
  ''' ip_KeyBits. The names reach the key only through their digest, so letter case in them has no
  ''' effect.
  ''' </summary>
  Public Function CO_GenKeyString(ByVal ip_Company As String, _
                                  ByVal ip_Product As String, _
                                  ByVal ip_KeyBits As Long) As String
    Try
      Dim lo_ChrA As String
      Dim lo_ChrB As String
      Dim lo_ByteA As Byte
      Dim lo_ByteB As Byte
      Dim lo_KeyBits As Long
      Dim lo_RetStr As String
      Dim lo_ChrK1 As String
      Dim lo_ChrK2 As String
      Dim lo_ByteK1 As Byte
      Dim lo_ByteK2 As Byte
      Dim lo_DigA As String
      Dim lo_DigB As String
      Dim lo_DigC As String
      Dim lo_KeyHex1 As String
      Dim lo_KeyHex2 As String
      Dim lo_KeyHex As String
      Dim lo_WorkStr As String


      ' Lowercasing before digesting makes the same names in any case give the same result.
      ' CO_ValidateKeyCode and CO_ExtractKeyFBits build the same string in the same way.
      lo_WorkStr = LCase(ip_Company) & LCase(ip_Product)
      lo_DigA = CO_DigestStrToHexStr(lo_WorkStr)

      ' CO_HexStrToBinStr starts a two-digit window at every position, so the 32 hex digits become
      ' 32 characters, the last one read from a single digit.
      lo_DigB = CO_HexStrToBinStr(lo_DigA)

      ' Only 16 flag bits fit in the key. For ip_KeyBits = &H1234, lo_ByteA becomes &H12 and
      ' lo_ByteB becomes &H34; any higher bits are dropped here.
      lo_KeyBits = ip_KeyBits And &HFFFF&
      lo_ByteA = CByte((lo_KeyBits And &HFF00) / 256 And &HFF&)
      lo_ByteB = CByte(lo_KeyBits And &HFF&)

      ' split last two values and update them with the KeyBit values
      lo_ChrK1 = Mid$(lo_DigB, Len(lo_DigB), 1)
      ' The last character is XORed with the low byte and the one before it with the high byte.
      ' Both are then put back in their original positions, so XORing them again with the same
      ' bytes restores the name digest characters.
      lo_ChrK2 = Mid$(lo_DigB, Len(lo_DigB) - 1, 1)
      lo_ByteK1 = Asc(lo_ChrK1)
      lo_ByteK2 = Asc(lo_ChrK2)
      lo_ByteK1 = lo_ByteK1 Xor lo_ByteB
      lo_ByteK2 = lo_ByteK2 Xor lo_ByteA

      lo_ChrA = Chr(lo_ByteK1)
      lo_ChrB = Chr(lo_ByteK2)
      lo_DigB = Mid$(lo_DigB, 1, Len(lo_DigB) - 2)
      lo_DigB = lo_DigB + lo_ChrB + lo_ChrA

      'reformat  an then convert'
      lo_DigB = Mid$(lo_DigB, 1, Len(lo_DigB))


      ' The modified string is digested again, giving another 32 hex digits.
      lo_DigC = CO_DigestStrToHexStr(lo_DigB)

      ' The first 30 digits plus the last 2 digits together make up all 32 digits of lo_DigC.
      lo_KeyHex1 = Mid$(lo_DigC, 1, 30)
      lo_KeyHex2 = Mid$(lo_DigC, Len(lo_DigC) - 1, 2)
      ' Each of the 32 characters of lo_DigB becomes two hex digits, so this part is 64 digits
      ' long.
      lo_KeyHex = CO_BinStrToHexStr(lo_DigB)

      ' The result is the 32 digest digits followed by the 64 digits of lo_DigB, 96 in all, ready
      ' for CO_FormatKeyCode.
      lo_RetStr = lo_KeyHex1 & lo_KeyHex2 & lo_KeyHex

      Return lo_RetStr

    Catch
      ' Every Catch in this class only rethrows, so errors raised in helpers such as
      ' CO_UnsignedToLong reach the caller unchanged.
      Throw
    End Try
  End Function
#End Region

#Region "Key Formatting"
  ''' <summary>
  ''' Splits the key into blocks of ip_Factor characters joined by dashes; CO_RemoveDashes reverses
  ''' this. A zero factor throws on the division or on Mod.
  ''' </summary>
  Public Function CO_FormatKeyCode(ByVal ip_KeyIn As String, ByVal ip_Factor As Long) As String
    Try
      Dim lo_Actual As Long
      Dim lo_RetStr As String
      Dim lo_SubStr As String
      Dim lo_Start As Long
      Dim lo_Parts As Long
      Dim lo_CheckSum As Long
      Dim lo_Len As Long

      lo_Len = Len(ip_KeyIn)
      lo_RetStr = ""
      ' Example: 10 characters with a factor of 4 give 2 full parts and a remainder of 2, so
      ' ABCDEFGHIJ becomes ABCD-EFGH-IJ.
      lo_Parts = Int((lo_Len) / (ip_Factor))
      lo_CheckSum = lo_Len Mod ip_Factor
      For lo_Actual = 0 To lo_Parts - 1
        lo_Start = (lo_Actual * ip_Factor) + 1
        lo_SubStr = Mid$(ip_KeyIn, lo_Start, ip_Factor)
        ' The dash goes before every part except the first, so there is no leading dash when at
        ' least one full part exists.
        If lo_Actual > 0 Then
          lo_RetStr = lo_RetStr & "-" & lo_SubStr
        Else
          lo_RetStr = lo_RetStr & lo_SubStr
        End If
      Next

      ' Leftover characters form a shorter final group. If the key is shorter than ip_Factor,
      ' there are no full parts and the result starts with a dash, as in -ABC for ABC with a
      ' factor of 4. An empty key returns an empty string.
      If lo_CheckSum > 0 Then lo_RetStr = lo_RetStr & "-" & Right(ip_KeyIn, lo_CheckSum)

      Return lo_RetStr
    Catch
      Throw
    End Try
  End Function
#End Region

#Region "Key Validation"
  ''' <summary>
  ''' Checks an undashed key against the company and product names. Any length other than 32 fails
  ''' at once, without digesting anything.
  ''' </summary>
  Public Function CO_ValidateKeyCode(ByVal ip_KeyString As String, ByVal ip_Company As String, _
                                     ByVal ip_Product As String) As Boolean
    Try
      Dim lo_KeyBin As String
      Dim lo_WorkStr As String
      Dim lo_DigA As String
      Dim lo_DigB As String
      Dim lo_KeyHex1 As String
      Dim lo_KeyHex2 As String
      Dim lo_ValidFlag As Boolean

      lo_ValidFlag = True
      If Len(ip_KeyString) = 32 Then
        lo_KeyBin = CO_HexStrToBinStr(ip_KeyString)
        ' First check: the last 8 characters of the converted key are digested. The key's first 30
        ' digits are then compared with that digest's first 30 digits followed by its last 2.
        lo_WorkStr = Right(lo_KeyBin, 8)
        lo_DigA = CO_DigestStrToHexStr(lo_WorkStr)
        lo_DigB = Left$(lo_DigA, 30) + Right$(lo_DigA, 2)

        lo_KeyHex1 = Left$(ip_KeyString, 30)
        ' Under Option Compare Text this comparison ignores case, so lowercase hex digits in the
        ' key match the uppercase digits produced by CO_GetValues.
        If lo_KeyHex1 <> lo_DigB Then
          lo_ValidFlag = False
        Else
          lo_ValidFlag = True
        End If

        ' The second check runs only when the first one passed, so a failure there is never
        ' overwritten by a later True.
        If lo_ValidFlag Then
          lo_WorkStr = LCase$(ip_Company) & LCase$(ip_Product)
          lo_DigA = CO_DigestStrToHexStr(lo_WorkStr)
          ' Mid$ returns only what exists past position 30, so on these 32-digit strings both
          ' sides hold the final 2 digits.
          lo_KeyHex1 = Mid$(ip_KeyString, 31, 4)
          lo_DigA = Mid$(lo_DigA, 31, 4)
          If lo_KeyHex1 <> lo_DigA Then
            lo_ValidFlag = False
          Else
            lo_ValidFlag = True
          End If
        End If
      Else
        lo_ValidFlag = False
      End If

      Return lo_ValidFlag

    Catch lo_Ex As Exception
      Throw
    End Try
  End Function
#End Region

#Region "Bitfield Extraction"

  ''' <summary>
  ''' Recovers the 16-bit flag value from a key, or returns -1 when CO_ValidateKeyCode rejects it.
  ''' The value comes back boxed in Object, so callers must convert it.
  ''' </summary>
  Public Function CO_ExtractKeyFBits(ByVal ip_KeyString As String, _
                                     ByVal ip_Company As String, _
                                     ByVal ip_Product As String) As Object
    Try
      Dim lo_WorkStr As String
      Dim lo_WorkA As String
      Dim lo_WorkB As String
      Dim lo_KeyHex As String
      Dim lo_DigA As String
      Dim lo_DigB As String
      Dim lo_ByteA As Byte
      Dim lo_ByteB As Byte
      Dim lo_ByteC As Byte
      Dim lo_ByteD As Byte
      Dim lo_HighWord As Long
      Dim lo_LowWord As Long
      Dim lo_RetVal As Long

      lo_RetVal = -1
      If CO_ValidateKeyCode(ip_KeyString, ip_Company, ip_Product) Then
        lo_WorkStr = LCase$(ip_Company) & LCase$(ip_Product)
        lo_KeyHex = CO_DigestStrToHexStr(lo_WorkStr)
        ' Only the last 8 hex digits of the key and of the name digest are used. Each is converted
        ' to 8 characters, and the 7th and 8th of those supply the two bytes.
        lo_DigA = Right$(ip_KeyString, 8)
        lo_DigB = Right$(lo_KeyHex, 8)
        lo_WorkA = CO_HexStrToBinStr(lo_DigA)
        lo_WorkB = CO_HexStrToBinStr(lo_DigB)

        lo_ByteA = Asc(Mid$(lo_WorkA, 7, 1))
        lo_ByteB = Asc(Mid$(lo_WorkA, 8, 1))
        lo_ByteC = Asc(Mid$(lo_WorkB, 7, 1))
        lo_ByteD = Asc(Mid$(lo_WorkB, 8, 1))
        lo_HighWord = (lo_ByteA Xor lo_ByteC)
        lo_LowWord = (lo_ByteB Xor lo_ByteD)
        ' High byte times 256, Or the low byte: XOR results of &H12 and &H34 give &H1234.
        lo_RetVal = (lo_HighWord * &H100&) Or lo_LowWord
      Else
        lo_RetVal = -1
      End If

      Return lo_RetVal
    Catch
      Throw
    End Try
  End Function
#End Region

#End Region

#Region "MD5 Code"
#Region "Hex to Bin Conversion"
  'convert hex to binary image values (unpacked)
  Public Function CO_HexStrToBinStr(ByVal ip_HexStr As String) As String
    ' Each position starts a two-digit window, so the output has as many characters as the input
    ' has digits, and neighbouring characters share a digit. Example: 4142 reads the windows 41,
    ' 14, 42 and 2, giving &H41, &H14, &H42 and &H02.
    Try
      Dim lo_Char As String, lo_RetStr As String, lo_Byte As Long
      Dim lo_Actual As Long, lo_Pair As String
      lo_RetStr = ""
      For lo_Actual = 1 To Len(ip_HexStr)
        lo_Pair = Mid$(ip_HexStr, lo_Actual, 2)
        lo_Byte = Val("&H" & lo_Pair)
        lo_Char = Chr(lo_Byte)
        lo_RetStr = lo_RetStr & lo_Char
      Next
      CO_HexStrToBinStr = lo_RetStr
      Exit Function
    Catch
      Throw
    End Try
  End Function
#End Region

#Region "Base32 Encode/Decode"
  'base32 decode encoded string
  Public Function CO_Base32Dec(ByVal ip_EncStr As String) As String
    ' Decodes by pushing 5 bits per input character into a buffer of spaces that is one character
    ' longer than Int(bits / 8).
    Try
      Dim lo_Actual As Long, lo_Mask As Byte, lo_Shift As Byte
      Dim lo_ChrIn As Byte
      Dim lo_DecStr As String
      Dim lo_WrkC As String, lo_Switch As Byte, lo_TstC As String, ll_EncStr As String
      Dim ll_Bitset As Long, lo_Pad As Long

      lo_Actual = 0 'actual pos in string
      lo_Mask = 0 'mask used in byte unpacking
      lo_Shift = 0 'shift counter
      ll_EncStr = ip_EncStr 'load encoding string
      ll_Bitset = Len(ip_EncStr) * 5 'total bit len
      ' Example: 8 input characters carry 40 bits, so lo_Pad is 5 and the buffer holds 6
      ' characters.
      lo_Pad = Int(ll_Bitset / 8) 'pad count

      lo_DecStr = "" 'load decode str w/ spaces
      For lo_Actual = 0 To lo_Pad
        lo_DecStr = lo_DecStr & " "
      Next lo_Actual

      For lo_Actual = 1 To Len(ip_EncStr)    'load contents

        ' extract char from string and unpack to bits
        lo_WrkC = Mid$(ll_EncStr, lo_Actual, 1)
        ' InStr gives the character's 1-based position in the Base32 alphabet, which becomes a
        ' 5-bit value from 0 to 31 below. InStr follows Option Compare Text here, so lowercase
        ' letters match too; a character outside the alphabet gives 0 before the subtraction.
        lo_ChrIn = InStr("ABCDEFGHIJKLMNOPQRSTUVWXYZ234567", lo_WrkC)
        lo_ChrIn = lo_ChrIn - 1
        ' The whole buffer moves left by 5 bits to free the low bits of its last character, where
        ' the new value is then ORed in.
        lo_DecStr = CO_ShiftStrLeft((lo_DecStr), 5)
        lo_TstC = Mid$(lo_DecStr, Len(lo_DecStr), 1)
        lo_DecStr = Left$(lo_DecStr, Len(lo_DecStr) - 1)
        lo_Switch = Asc(lo_TstC)


        lo_Switch = (lo_Switch Or lo_ChrIn)
        lo_TstC = Chr((lo_Switch))
        lo_DecStr = lo_DecStr & lo_TstC
      Next lo_Actual

      CO_Base32Dec = lo_DecStr
      Exit Function

    Catch
      Throw
    End Try
  End Function
  'shifts leftwards a string for arbit bits
  Public Function CO_ShiftStrLeft(ByVal ip_ShiftStr As String, ByVal ip_ShiftVal As Long) As String
    ' Shifts the string as one big-endian bit field: whole characters first, then the remaining
    ' bits. The output keeps the input length, and a shift of at least the total bit count returns
    ' that many spaces.
    Try
      Dim lo_ShftCnt As Long, lo_RemDiv As Byte
      Dim lo_EMask As Byte, lo_OMask As Byte
      Dim lo_OByte As Byte, lo_EByte As Byte, lo_CByte As Byte

      Dim lo_WrkStr As String, lo_RetStr As String, lo_Actual As Long
      Dim lo_Len As Long, lo_LenBits As Long, lo_Mask As Byte
      Dim lo_WkInt As Byte

      ' Example: a shift of 13 is 1 whole character plus 5 bits.
      lo_ShftCnt = Int(ip_ShiftVal / 8)
      lo_RemDiv = ip_ShiftVal Mod 8
      ' lo_EMask selects the top lo_RemDiv bits, which move into the previous character; lo_OMask
      ' selects the bits that stay in this character and move up.
      lo_EMask = 255 - ((2 ^ (8 - lo_RemDiv)) - 1)
      lo_OMask = Not lo_EMask
      lo_Mask = 2 ^ lo_RemDiv - 1
      lo_RetStr = ""
      lo_Actual = 1
      lo_Len = Len(ip_ShiftStr)
      lo_LenBits = lo_Len * 8
      lo_WrkStr = ip_ShiftStr

      If lo_LenBits > ip_ShiftVal Then
        'SHIFT STRING LEFTWARDS ALONG X BITS
        If lo_ShftCnt > 0 Then
          ' For the whole-character part, leading characters are dropped and spaces are appended
          ' to keep the length.
          lo_WrkStr = Right$(lo_WrkStr, lo_Len - lo_ShftCnt)
          For lo_Actual = 1 To lo_ShftCnt
            lo_WrkStr = lo_WrkStr & " "
          Next
          lo_RetStr = lo_WrkStr
        End If
        If lo_RemDiv > 0 Then
          lo_RetStr = ""
          For lo_Actual = 1 To Len(lo_WrkStr)
            lo_WkInt = Asc(Mid$(lo_WrkStr, lo_Actual, 1))
            lo_EByte = lo_WkInt And lo_EMask
            lo_OByte = lo_WkInt And lo_OMask
            ' Top bits move down to the bottom, ready to merge into the previous output character;
            ' low bits move up within this one. Each mask leaves exactly the room its shift needs,
            ' so the Byte results stay in range.
            lo_EByte = (Int(lo_EByte / (2 ^ (8 - lo_RemDiv))))
            lo_OByte = (lo_OByte * (2 ^ (lo_RemDiv)))
            ' Output character k can only be built once character k+1 has been read, so the first
            ' pass just stores its shifted bits.
            If lo_Actual = 1 Then
              lo_CByte = lo_OByte
              lo_RetStr = ""
            Else
              lo_CByte = (lo_CByte Or lo_EByte)
              lo_RetStr = lo_RetStr & Chr((lo_CByte))
              lo_CByte = lo_OByte
            End If
          Next
          'mask last char and add
          lo_CByte = lo_CByte Or (lo_EByte And (Not lo_Mask))
          ' The last character gets no bits from a successor. lo_EByte is below 2^lo_RemDiv, so
          ' And Not lo_Mask clears it and the low bits stay zero. Example: A (&H41) shifted by 5
          ' gives &H20.
          lo_RetStr = lo_RetStr & Chr((lo_CByte))
        End If
      Else
        lo_RetStr = ""
        For lo_Actual = 1 To lo_Len
          lo_RetStr = lo_RetStr & " "
        Next
      End If

      CO_ShiftStrLeft = lo_RetStr
      Exit Function

    Catch
      Throw
    End Try
  End Function

  'base32 encode string for bitblast
  Public Function CO_Base32Enc(ByVal ip_ReadStr As String) As String
    ' Encodes by repeatedly taking the low 5 bits of the last character, then shifting the whole
    ' string right by 5.
    Try
      Dim lo_RetStr, lo_ByteC As String
      Dim lo_Actual As Long, lo_ByteI As Long, lo_LenDig As Long
      Dim lo_ByteV As Byte, lo_Lower As Byte
      Dim lo_TstC As String
      Dim lo_TotalBits As Long, lo_PadBytes As Long


      lo_RetStr = ""
      lo_TstC = ip_ReadStr

      lo_TotalBits = Len(ip_ReadStr) * 8
      ' The count of 5-bit groups is rounded up, and the loop runs from 0 to that count, so it
      ' produces one symbol more. Example: one byte is 8 bits, giving 2 groups and 3 symbols.
      lo_PadBytes = Int(lo_TotalBits / 5)
      If lo_TotalBits Mod 5 <> 0 Then lo_PadBytes = lo_PadBytes + 1

      lo_LenDig = Len(ip_ReadStr)
      lo_ByteI = 0
      lo_Lower = CByte(2 ^ 5 - 1)
      For lo_Actual = 0 To lo_PadBytes

        lo_ByteV = Asc(Mid$(lo_TstC, Len(lo_TstC), 1))
        ' Adding 1 is needed because Mid$ positions in CO_B32Map are 1-based.
        lo_ByteV = (lo_ByteV And lo_Lower) + 1

        lo_ByteC = Mid$(CO_B32Map, lo_ByteV, 1)

        lo_TstC = CO_ShiftStrRight((lo_TstC), 5)

        ' Symbols come out least significant first, so each one is prepended. Example: A (&H41)
        ' yields B (value 1), then C (2), then A (0), giving ACB.
        lo_RetStr = lo_ByteC & lo_RetStr

      Next lo_Actual
      CO_Base32Enc = lo_RetStr
      Exit Function
    Catch
      Throw
    End Try
  End Function
  'shifts rightwards a string for arbitrary bits
  Public Function CO_ShiftStrRight(ByVal ip_ShiftStr As String, ByVal ip_ShiftVal As Long) As String
    ' Mirrors CO_ShiftStrLeft: whole characters move right behind leading spaces, then bits cross
    ' from each character into the next. Length is preserved, and oversized shifts return spaces.
    Try
      Dim lo_ShftCnt As Long, lo_RemDiv As Byte
      Dim lo_EMask As Byte, lo_OMask As Byte
      Dim lo_OByte As Byte, lo_EByte As Byte, lo_CByte As Byte

      Dim lo_WrkStr As String, lo_RetStr As String, lo_Actual As Long
      Dim lo_Len As Long, lo_LenBits As Long, lo_Mask As Byte
      Dim lo_WkInt As Byte

      'PROCESS BIT SHIFTS FOR ARBITRARY NUMBER OF BITS
      lo_ShftCnt = Int(ip_ShiftVal / 8)  'get bytes to shift
      lo_RemDiv = ip_ShiftVal Mod 8  'get # bits to shift
      ' Here lo_EMask keeps the high bits that stay in the character and move down; lo_OMask takes
      ' the low bits that spill into the top of the following character.
      lo_EMask = 255 - ((2 ^ lo_RemDiv) - 1) 'get L/R masks for bit shifting
      lo_OMask = Not lo_EMask
      lo_Mask = 2 ^ lo_RemDiv - 1
      lo_RetStr = ""
      lo_Actual = 1
      lo_Len = Len(ip_ShiftStr)
      lo_LenBits = lo_Len * 8
      lo_WrkStr = ip_ShiftStr
      'CREATE OUTPUT BASED ON SHIFT LENGTHS
      If lo_LenBits > ip_ShiftVal Then

        'SHIFT STRING RIGHTWARDS BY X NO OF BYTES
        If lo_ShftCnt > 0 Then
          lo_WrkStr = Left$(lo_WrkStr, lo_Len - lo_ShftCnt)
          For lo_Actual = 1 To lo_ShftCnt
            lo_WrkStr = " " & lo_WrkStr
          Next
          lo_RetStr = lo_WrkStr
        End If

        'SHIFT RIGHTWARDS BY X  NO OF BITS
        If lo_RemDiv > 0 Then
          lo_RetStr = ""
          'OVERLAY EACH TRAILING BITS INTO THE FOLLOWING BYTE (L)
          For lo_Actual = Len(lo_WrkStr) To 1 Step -1
            lo_WkInt = Asc(Mid$(lo_WrkStr, lo_Actual, 1))
            lo_EByte = lo_WkInt And lo_EMask
            ' The division is exact, because the masked value is a multiple of 2^lo_RemDiv.
            lo_EByte = lo_EByte / (2 ^ lo_RemDiv)
            lo_OByte = lo_WkInt And lo_OMask
            lo_OByte = (lo_OByte * (2 ^ (8 - lo_RemDiv)))
            If lo_Actual = Len(lo_WrkStr) Then
              lo_CByte = lo_EByte
            Else
              lo_WkInt = (lo_OByte Or lo_CByte)
              lo_CByte = lo_EByte

              lo_RetStr = Chr(lo_WkInt) & lo_RetStr
            End If
          Next

          ' The first character receives no spilled bits, only its own shifted high bits. Example:
          ' &H41 shifted by 5 becomes &H02.
          lo_RetStr = Chr(lo_CByte) & lo_RetStr

        End If
      Else


        lo_RetStr = ""
        For lo_Actual = 1 To lo_Len
          lo_RetStr = lo_RetStr & " "
        Next
      End If


      CO_ShiftStrRight = lo_RetStr
      Exit Function
    Catch
      Throw
    End Try
  End Function
#End Region

#Region "Bin to Hex Conversion"
  'convert binary image values to hex (two digits per char)
  Public Function CO_BinStrToHexStr(ByVal ip_BinStr As String) As String
    ' Writes two uppercase hex digits per character, zero-padded, so A (&H41) gives 41 and Chr(5)
    ' gives 05.
    Try
      Dim lo_Actual As Long, lo_Char As String, lo_Hex As String, lo_RetStr As String
      lo_RetStr = ""
      For lo_Actual = 1 To Len(ip_BinStr)
        lo_Char = Mid$(ip_BinStr, lo_Actual, 1)
        lo_Hex = Hex(Asc(lo_Char))
        If Len(lo_Hex) = 1 Then lo_Hex = "0" & lo_Hex
        lo_RetStr = lo_RetStr & lo_Hex
      Next
      CO_BinStrToHexStr = lo_RetStr
      Exit Function
    Catch
      Throw
    End Try
  End Function

  'strips the dashes out of a formatted key
  Public Function CO_RemoveDashes(ByVal ip_KeyString As String) As String
    Try
      ' Reverses CO_FormatKeyCode before a key goes to CO_ValidateKeyCode, which rejects any
      ' length other than 32.
      CO_RemoveDashes = Replace(ip_KeyString, "-", "")
      Exit Function
    Catch
      Throw
    End Try
  End Function
#End Region

#Region "Register Properties"
  ''' <summary>
  ''' These properties expose the four state words as signed decimal text, such as -271733879 for a
  ''' word holding &amp;HEFCDAB89. They reflect whichever digest ran last on this instance.
  ''' </summary>
  Public ReadOnly Property CO_RegisterA() As String
    Get
      Try
        CO_RegisterA = CStr(CO_State(0))
      Catch
        Throw
      End Try
    End Get
  End Property

  Public ReadOnly Property CO_RegisterB() As String
    Get
      Try
        CO_RegisterB = CStr(CO_State(1))
      Catch
        Throw
      End Try
    End Get
  End Property

  Public ReadOnly Property CO_RegisterC() As String
    Get
      Try
        CO_RegisterC = CStr(CO_State(2))
      Catch
        Throw
      End Try
    End Get
  End Property

  Public ReadOnly Property CO_RegisterD() As String
    Get
      Try
        CO_RegisterD = CStr(CO_State(3))
      Catch
        Throw
      End Try
    End Get
  End Property
#End Region

#Region "MD5 Digest to Hex String"
  ''' <summary>
  ''' Runs init, one update with the whole string, and final in sequence, then reads the state as 32
  ''' hex digits. The state lives in the instance, so one digest must complete before another starts
  ''' on the same object.
  ''' </summary>
  Public Function CO_DigestStrToHexStr(ByVal ip_DigestStr As String) As String
    Try
      'RESET ALREADY EXISTING MD5 INIT STATE
      Call CO_MD5Init()

      'CONVERT INPUT STRING TO TEMPLATE BYTE ARRAY
      CO_MD5Update(Len(ip_DigestStr), CO_StringToArray(ip_DigestStr))

      'GET FINAL MD5 DIGEST VALUES
      Call CO_MD5Final()

      'RETURN MD5 STRING
      CO_DigestStrToHexStr = CO_GetValues()
      Exit Function
    Catch
      Throw
    End Try
  End Function
#End Region

#Region "Unsigned Long Functions"
  'standard init function to set all registers to an initial state
  Public Sub CO_MD5Init()
    ' Must run before each new digest: it clears the byte count and loads the four MD5 start
    ' words, mapped into signed range where their top bit is set.
    Try
      CO_ByteCounter = 0
      CO_State(0) = CO_UnsignedToLong(&H67452301)
      CO_State(1) = CO_UnsignedToLong(&HEFCDAB89&)
      CO_State(2) = CO_UnsignedToLong(&H98BADCFE&)
      CO_State(3) = CO_UnsignedToLong(&H10325476)

      Exit Sub
    Catch
      Throw
    End Try
  End Sub
  'converts an unsigned value to signed 32 bit value using twos comp
  Private Function CO_UnsignedToLong(ByVal ip_Value As Double) As Long
    Try
      Dim lo_RetInt As Long

      ' Error 6 raises an overflow error for any value outside the range from -2^32 to just under
      ' 2^32.
      If ip_Value < -CO_OFFSET_4 Or ip_Value >= CO_OFFSET_4 Then
        Error 6  'tests if input is within specified bounds
      End If

      ' Example: &HEFCDAB89 is 4023233417, which is above 2^31-1, so 2^32 is subtracted to give
      ' -271733879, the same 32 bits read as signed. Negative inputs pass through unchanged.
      If ip_Value <= CO_MAXINT_4 Then
        lo_RetInt = CLng(ip_Value)
      Else
        lo_RetInt = CLng(ip_Value - CO_OFFSET_4)
      End If

      Return lo_RetInt
    Catch
      Throw
    End Try
  End Function
#End Region

#Region "Finalisation"
  'standard final padding (adds standard termination bytes)
  Public Sub CO_MD5Final()
    Try

      Dim lo_Bytes(63) As Byte
      Dim lo_TmpByteCntr As Double
      Dim lo_PadBytes As Long

      lo_Bytes(0) = CByte(&H80)
      ' The bit count is taken before padding, because the CO_MD5Update calls below raise
      ' CO_ByteCounter.
      lo_TmpByteCntr = CO_ByteCounter * 8
      lo_PadBytes = CO_ByteCounter Mod 64

      ' Pads with &H80 followed by zeros until 56 bytes of the block are used, leaving 8 bytes for
      ' the length. Example: after 10 bytes, 46 padding bytes bring the count to 56.
      If lo_PadBytes <= 55 Then
        CO_MD5Update(56 - lo_PadBytes, lo_Bytes)
      Else
        CO_MD5Update(120 - CO_ByteCounter, lo_Bytes)
      End If

      ' The bit length is stored low byte first. Only the low 32 bits are written, and the top
      ' four length bytes stay zero. Example: 10 bytes are 80 bits, so byte 0 is &H50.
      lo_Bytes(0) = CO_UnsignedToLong(lo_TmpByteCntr) And &HFF&
      lo_Bytes(1) = (CO_UnsignedToLong(lo_TmpByteCntr) \ &H100) And &HFF&
      lo_Bytes(2) = (CO_UnsignedToLong(lo_TmpByteCntr) \ &H10000) And &HFF&
      lo_Bytes(3) = (CO_UnsignedToLong(lo_TmpByteCntr) \ &H1000000) And &HFF&
      lo_Bytes(4) = 0
      lo_Bytes(5) = 0
      lo_Bytes(6) = 0
      lo_Bytes(7) = 0

      CO_MD5Update(8, lo_Bytes)

      Exit Sub
    Catch
      Throw
    End Try
  End Sub
#End Region

#Region "MD5 Helper Functions"

#Region "Create Value Strings"
  'creates a long string to be used to produce digests
  'from byte values base 16 (Hexadecimal).
  Private Function CO_LongToString(ByVal InLong As Long) As String
    ' Writes the word's four bytes lowest first, each as two uppercase hex digits, so &HEFCDAB89
    ' becomes 89ABCDEF.
    Try
      Dim lo_LoWrd As Byte, lo_HiWrd As Byte
      Dim lo_LoByt As Byte, lo_HiByt As Byte
      Dim lo_RetStr As String

      lo_LoWrd = InLong And &HFF&
      If lo_LoWrd < &H10 Then
        lo_RetStr = "0" & Hex(lo_LoWrd)
      Else
        lo_RetStr = Hex(lo_LoWrd)
      End If

      lo_LoByt = (InLong And &HFF00&) \ &H100
      If lo_LoByt < &H10 Then
        lo_RetStr = lo_RetStr & "0" & Hex(lo_LoByt)
      Else
        lo_RetStr = lo_RetStr & Hex(lo_LoByt)
      End If

      lo_HiWrd = (InLong And &HFF0000) \ &H10000
      If lo_HiWrd < &H10 Then
        lo_RetStr = lo_RetStr & "0" & Hex(lo_HiWrd)
      Else
        lo_RetStr = lo_RetStr & Hex(lo_HiWrd)
      End If

      ' For a negative word, the top byte is rebuilt from bits 24 to 30 with &H80 added back.
      ' Masking and dividing a negative value would give a negative quotient, which a Byte cannot
      ' hold.
      If InLong < 0 Then
        lo_HiByt = ((InLong And &H7F000000) \ &H1000000) Or &H80
      Else
        lo_HiByt = (InLong And &HFF000000) \ &H1000000
      End If

      If lo_HiByt < &H10 Then
        lo_RetStr = lo_RetStr & "0" & Hex(lo_HiByt)
      Else
        lo_RetStr = lo_RetStr & Hex(lo_HiByt)
      End If

      Return lo_RetStr
    Catch
      Throw
    End Try
  End Function

  Public Function CO_GetValues() As String
    ' Concatenates the state words in order 0 to 3, giving 32 hex digits.
    Try
      CO_GetValues = CO_LongToString(CO_State(0)) & CO_LongToString(CO_State(1)) & _
                     CO_LongToString(CO_State(2)) & CO_LongToString(CO_State(3))
    Catch
      Throw
    End Try
  End Function
#End Region

#Region "Update Functions"
  'main transform block
  Public Sub CO_MD5Update(ByVal InputLen As Long, ByVal InArray() As Byte)
    ' Appends InputLen bytes of InArray to the running message. It fills the partial block,
    ' transforms each complete 64-byte block, and leaves the rest buffered for the next call or
    ' for CO_MD5Final.
    Try
      Dim lo_TempBcntr As Long, lo_TempLen As Long, i As Integer
      Dim lo_Fi As Integer, lo_BufBase As Long
      Dim lo_ArrayL As Integer, lo_Ri As Integer


      ' lo_BufBase is how many bytes are already buffered, and lo_TempLen is how many more
      ' complete the block. The counter is raised up front, so it counts every byte accepted.
      lo_BufBase = CO_ByteCounter Mod 64
      lo_TempLen = 64 - lo_BufBase
      CO_ByteCounter += InputLen

      'TEST IF BUFFERING REQUIRED
      If InputLen >= lo_TempLen Then
        ' After this loop lo_Fi equals lo_TempLen, which the upper bound of the chunk loop relies
        ' on.
        For lo_Fi = 0 To lo_TempLen - 1
          CO_ByteBuffer(lo_BufBase + lo_Fi) = InArray(lo_Fi)
        Next lo_Fi
        CO_MD5Transform(CO_ByteBuffer)

        'TRANSFORM BUFFER THROUGH 64 BYTES CHUNKS
        lo_TempBcntr = InputLen Mod 64
        ' Example from an empty buffer with 200 bytes: bytes 0 to 63 fill the buffer, this loop
        ' processes 64 to 127 and 128 to 191, and i ends at 192. That leaves 8 bytes for the copy
        ' below.
        For i = lo_TempLen To InputLen - lo_Fi - lo_TempBcntr Step 64
          For lo_ArrayL = 0 To 63
            CO_ByteBuffer(lo_ArrayL) = InArray(i + lo_ArrayL)
          Next
          CO_MD5Transform(CO_ByteBuffer)
        Next
        lo_BufBase = 0
      Else
        ' When the input is too short to finish the block, everything is appended after the
        ' buffered bytes. For example, 10 bytes into an empty buffer go to positions 0 to 9.
        i = 0
      End If

      'COPY ANY REMAINING INPUT INTO BUFFER
      For lo_Ri = 0 To InputLen - i - 1
        CO_ByteBuffer(lo_BufBase + lo_Ri) = InArray(i + lo_Ri)
      Next
      Exit Sub
    Catch
      Throw
    End Try
  End Sub

  'handles datablock transforms
  Private Sub CO_MD5Transform(ByVal InputBuf() As Byte)
    ' Runs one 64-byte block through four rounds of sixteen steps, working on copies of the state
    ' words, then adds the results back into CO_State.
    Try
      Dim Ptr_a As Long, Ptr_b As Long, Ptr_c As Long
      Dim Ptr_d As Long
      Dim Work() As Long

      ReDim Work(15)

      Ptr_a = CO_State(0)
      Ptr_b = CO_State(1)
      Ptr_c = CO_State(2)
      Ptr_d = CO_State(3)

      ' Turns the 64 bytes into sixteen little-endian words; each round reads them in its own
      ' order.
      Call CO_Decode(64, Work, InputBuf) 'SPECIAL TRANSFORM DIRECTIVES
      '   ' Round 1
      Ptr_a = CO_FF(Ptr_a, Ptr_b, Ptr_c, Ptr_d, Work(0), CO_S11, &HD76AA478)
      Ptr_d = CO_FF(Ptr_d, Ptr_a, Ptr_b, Ptr_c, Work(1), CO_S12, &HE8C7B756)
      Ptr_c = CO_FF(Ptr_c, Ptr_d, Ptr_a, Ptr_b, Work(2), CO_S13, &H242070DB)
      Ptr_b = CO_FF(Ptr_b, Ptr_c, Ptr_d, Ptr_a, Work(3), CO_S14, &HC1BDCEEE)
      Ptr_a = CO_FF(Ptr_a, Ptr_b, Ptr_c, Ptr_d, Work(4), CO_S11, &HF57C0FAF)
      Ptr_d = CO_FF(Ptr_d, Ptr_a, Ptr_b, Ptr_c, Work(5), CO_S12, &H4787C62A)
      Ptr_c = CO_FF(Ptr_c, Ptr_d, Ptr_a, Ptr_b, Work(6), CO_S13, &HA8304613)
      Ptr_b = CO_FF(Ptr_b, Ptr_c, Ptr_d, Ptr_a, Work(7), CO_S14, &HFD469501)
      Ptr_a = CO_FF(Ptr_a, Ptr_b, Ptr_c, Ptr_d, Work(8), CO_S11, &H698098D8)
      Ptr_d = CO_FF(Ptr_d, Ptr_a, Ptr_b, Ptr_c, Work(9), CO_S12, &H8B44F7AF)
      Ptr_c = CO_FF(Ptr_c, Ptr_d, Ptr_a, Ptr_b, Work(10), CO_S13, &HFFFF5BB1)
      Ptr_b = CO_FF(Ptr_b, Ptr_c, Ptr_d, Ptr_a, Work(11), CO_S14, &H895CD7BE)
      Ptr_a = CO_FF(Ptr_a, Ptr_b, Ptr_c, Ptr_d, Work(12), CO_S11, &H6B901122)
      Ptr_d = CO_FF(Ptr_d, Ptr_a, Ptr_b, Ptr_c, Work(13), CO_S12, &HFD987193)
      Ptr_c = CO_FF(Ptr_c, Ptr_d, Ptr_a, Ptr_b, Work(14), CO_S13, &HA679438E)
      Ptr_b = CO_FF(Ptr_b, Ptr_c, Ptr_d, Ptr_a, Work(15), CO_S14, &H49B40821)

      '   ' Round 2
      Ptr_a = CO_GG(Ptr_a, Ptr_b, Ptr_c, Ptr_d, Work(1), CO_S21, &HF61E2562)
      Ptr_d = CO_GG(Ptr_d, Ptr_a, Ptr_b, Ptr_c, Work(6), CO_S22, &HC040B340)
      Ptr_c = CO_GG(Ptr_c, Ptr_d, Ptr_a, Ptr_b, Work(11), CO_S23, &H265E5A51)
      Ptr_b = CO_GG(Ptr_b, Ptr_c, Ptr_d, Ptr_a, Work(0), CO_S24, &HE9B6C7AA)
      Ptr_a = CO_GG(Ptr_a, Ptr_b, Ptr_c, Ptr_d, Work(5), CO_S21, &HD62F105D)
      Ptr_d = CO_GG(Ptr_d, Ptr_a, Ptr_b, Ptr_c, Work(10), CO_S22, &H2441453)
      Ptr_c = CO_GG(Ptr_c, Ptr_d, Ptr_a, Ptr_b, Work(15), CO_S23, &HD8A1E681)
      Ptr_b = CO_GG(Ptr_b, Ptr_c, Ptr_d, Ptr_a, Work(4), CO_S24, &HE7D3FBC8)
      Ptr_a = CO_GG(Ptr_a, Ptr_b, Ptr_c, Ptr_d, Work(9), CO_S21, &H21E1CDE6)
      Ptr_d = CO_GG(Ptr_d, Ptr_a, Ptr_b, Ptr_c, Work(14), CO_S22, &HC33707D6)
      Ptr_c = CO_GG(Ptr_c, Ptr_d, Ptr_a, Ptr_b, Work(3), CO_S23, &HF4D50D87)
      Ptr_b = CO_GG(Ptr_b, Ptr_c, Ptr_d, Ptr_a, Work(8), CO_S24, &H455A14ED)
      Ptr_a = CO_GG(Ptr_a, Ptr_b, Ptr_c, Ptr_d, Work(13), CO_S21, &HA9E3E905)
      Ptr_d = CO_GG(Ptr_d, Ptr_a, Ptr_b, Ptr_c, Work(2), CO_S22, &HFCEFA3F8)
      Ptr_c = CO_GG(Ptr_c, Ptr_d, Ptr_a, Ptr_b, Work(7), CO_S23, &H676F02D9)
      Ptr_b = CO_GG(Ptr_b, Ptr_c, Ptr_d, Ptr_a, Work(12), CO_S24, &H8D2A4C8A)

      '   ' Round 3
      Ptr_a = CO_HH(Ptr_a, Ptr_b, Ptr_c, Ptr_d, Work(5), CO_S31, &HFFFA3942)
      Ptr_d = CO_HH(Ptr_d, Ptr_a, Ptr_b, Ptr_c, Work(8), CO_S32, &H8771F681)
      Ptr_c = CO_HH(Ptr_c, Ptr_d, Ptr_a, Ptr_b, Work(11), CO_S33, &H6D9D6122)
      Ptr_b = CO_HH(Ptr_b, Ptr_c, Ptr_d, Ptr_a, Work(14), CO_S34, &HFDE5380C)
      Ptr_a = CO_HH(Ptr_a, Ptr_b, Ptr_c, Ptr_d, Work(1), CO_S31, &HA4BEEA44)
      Ptr_d = CO_HH(Ptr_d, Ptr_a, Ptr_b, Ptr_c, Work(4), CO_S32, &H4BDECFA9)
      Ptr_c = CO_HH(Ptr_c, Ptr_d, Ptr_a, Ptr_b, Work(7), CO_S33, &HF6BB4B60)
      Ptr_b = CO_HH(Ptr_b, Ptr_c, Ptr_d, Ptr_a, Work(10), CO_S34, &HBEBFBC70)
      Ptr_a = CO_HH(Ptr_a, Ptr_b, Ptr_c, Ptr_d, Work(13), CO_S31, &H289B7EC6)
      Ptr_d = CO_HH(Ptr_d, Ptr_a, Ptr_b, Ptr_c, Work(0), CO_S32, &HEAA127FA)
      Ptr_c = CO_HH(Ptr_c, Ptr_d, Ptr_a, Ptr_b, Work(3), CO_S33, &HD4EF3085)
      Ptr_b = CO_HH(Ptr_b, Ptr_c, Ptr_d, Ptr_a, Work(6), CO_S34, &H4881D05)
      Ptr_a = CO_HH(Ptr_a, Ptr_b, Ptr_c, Ptr_d, Work(9), CO_S31, &HD9D4D039)
      Ptr_d = CO_HH(Ptr_d, Ptr_a, Ptr_b, Ptr_c, Work(12), CO_S32, &HE6DB99E5)
      Ptr_c = CO_HH(Ptr_c, Ptr_d, Ptr_a, Ptr_b, Work(15), CO_S33, &H1FA27CF8)
      Ptr_b = CO_HH(Ptr_b, Ptr_c, Ptr_d, Ptr_a, Work(2), CO_S34, &HC4AC5665)

      '   ' Round 4

      Ptr_a = CO_II(Ptr_a, Ptr_b, Ptr_c, Ptr_d, Work(0), CO_S41, &HF4292244)
      Ptr_d = CO_II(Ptr_d, Ptr_a, Ptr_b, Ptr_c, Work(7), CO_S42, &H432AFF97)
      Ptr_c = CO_II(Ptr_c, Ptr_d, Ptr_a, Ptr_b, Work(14), CO_S43, &HAB9423A7)
      Ptr_b = CO_II(Ptr_b, Ptr_c, Ptr_d, Ptr_a, Work(5), CO_S44, &HFC93A039)
      Ptr_a = CO_II(Ptr_a, Ptr_b, Ptr_c, Ptr_d, Work(12), CO_S41, &H655B59C3)
      Ptr_d = CO_II(Ptr_d, Ptr_a, Ptr_b, Ptr_c, Work(3), CO_S42, &H8F0CCC92)
      Ptr_c = CO_II(Ptr_c, Ptr_d, Ptr_a, Ptr_b, Work(10), CO_S43, &HFFEFF47D)
      Ptr_b = CO_II(Ptr_b, Ptr_c, Ptr_d, Ptr_a, Work(1), CO_S44, &H85845DD1)
      Ptr_a = CO_II(Ptr_a, Ptr_b, Ptr_c, Ptr_d, Work(8), CO_S41, &H6FA87E4F)
      Ptr_d = CO_II(Ptr_d, Ptr_a, Ptr_b, Ptr_c, Work(15), CO_S42, &HFE2CE6E0)
      Ptr_c = CO_II(Ptr_c, Ptr_d, Ptr_a, Ptr_b, Work(6), CO_S43, &HA3014314)
      Ptr_b = CO_II(Ptr_b, Ptr_c, Ptr_d, Ptr_a, Work(13), CO_S44, &H4E0811A1)
      Ptr_a = CO_II(Ptr_a, Ptr_b, Ptr_c, Ptr_d, Work(4), CO_S41, &HF7537E82)
      Ptr_d = CO_II(Ptr_d, Ptr_a, Ptr_b, Ptr_c, Work(11), CO_S42, &HBD3AF235)
      Ptr_c = CO_II(Ptr_c, Ptr_d, Ptr_a, Ptr_b, Work(2), CO_S43, &H2AD7D2BB)
      Ptr_b = CO_II(Ptr_b, Ptr_c, Ptr_d, Ptr_a, Work(9), CO_S44, &HEB86D391)
      ' Adding into the previous state, rather than replacing it, chains each block to the ones
      ' before it; the additions wrap modulo 2^32.
      CO_State(0) = CO_LongOverflowAdd(CO_State(0), Ptr_a)
      CO_State(1) = CO_LongOverflowAdd(CO_State(1), Ptr_b)
      CO_State(2) = CO_LongOverflowAdd(CO_State(2), Ptr_c)
      CO_State(3) = CO_LongOverflowAdd(CO_State(3), Ptr_d)

    Catch
      Throw
    End Try
  End Sub
#End Region

#Region "Conversion Functions"
  ' for objects that dont inherently have the bytearray we need
  ' to build a work array of bytes that can be passed into the
  ' main digest functions
  Private Function CO_StringToArray(ByVal ip_Str As String) As Byte()
    Try
      Dim lo_RetBytes() As Byte
      Dim lo_Actual As Integer

      ReDim lo_RetBytes(Len(ip_Str))

      'load up the array with the incoming strings bytes
      For lo_Actual = 0 To Len(ip_Str) - 1
        ' Each character becomes the byte from Asc; CByte throws if that value exceeds 255.
        lo_RetBytes(lo_Actual) = CByte(Asc(Mid$(ip_Str, lo_Actual + 1, 1)))
      Next

      CO_StringToArray = lo_RetBytes
      Exit Function
    Catch
      Throw
    End Try
  End Function

  ''' <summary>
  ''' Adds two 32-bit words modulo 2^32 by summing their 16-bit halves separately with a carry, then
  ''' maps the result back to signed form. Example: &amp;H7FFFFFFF + 1 gives a low sum of
  ''' &amp;H10000, a carry of 1 and a high half of &amp;H8000, so the result is -2147483648.
  ''' </summary>
  Private Function CO_LongOverflowAdd(ByVal lngValue1 As Long, _
                                      ByVal lngValue2 As Long) As Long
    Try
      Dim lngLowWord As Long, lngHighWord As Long, lngCarry As Long, lngRetVal As Long
      'add low 16-bit word
      lngLowWord = (lngValue1 And &HFFFF&) + _
                   (lngValue2 And &HFFFF&)
      lngCarry = lngLowWord \ &H10000
      'add high 16-bit word
      'mask out overflow, which is going to be dropped anyway
      lngHighWord = (CLng((lngValue1 And &HFFFF0000) \ &H10000) + _
                     CLng((lngValue2 And &HFFFF0000) \ &H10000) + _
                     lngCarry) And &HFFFF&

      lngRetVal = CO_UnsignedToLong(lngHighWord * 65536# + (lngLowWord And &HFFFF&))

      CO_LongOverflowAdd = lngRetVal
      Exit Function
    Catch
      Throw
    End Try

  End Function

  ''' <summary>
  ''' Packs each group of 4 bytes, lowest first, into one signed word; j starts at 0 by default.
  ''' Example: the bytes 1, 2, 3, 4 give &amp;H04030201.
  ''' </summary>
  Private Sub CO_Decode(ByVal InputLen As Integer, ByVal OutArray() As Long, ByVal InArray() As Byte)
    Try
      Dim i As Integer, j As Integer
      Dim lo_Current As Double

      For i = 0 To InputLen - 4 Step 4
        lo_Current = InArray(i) + _
                     InArray(i + 1) * 2 ^ (1 * 8) + _
                     InArray(i + 2) * 2 ^ (2 * 8) + _
                     InArray(i + 3) * 2 ^ (3 * 8)
        OutArray(j) = CO_UnsignedToLong(lo_Current)
        j = j + 1
      Next i
      Exit Sub
    Catch
      Throw
    End Try
  End Sub
#End Region

#Region "Cycle Functions"

#Region "Cycle Round 1"
  ''' <summary>
  ''' One round-one step: adds the selection value (iB And iC) Or (Not iB And iD), the message word
  ''' and the constant to iA, rotates by iS, then adds iB. iA is ByRef, so the caller's variable
  ''' changes too, though CO_MD5Transform also assigns the return value.
  ''' </summary>
  Private Function CO_FF(ByRef iA As Long, _
                         ByVal iB As Long, _
                         ByVal iC As Long, _
                         ByVal iD As Long, _
                         ByVal iX As Long, _
                         ByVal [iS] As Long, _
                         ByVal iAC As Long) As Long
    Try

      iA = CO_LongOverflowAdd4(iA, iB And iC Or Not iB And iD, iX, iAC)
      iA = CO_LongLeftRotate(iA, [iS])
      iA = CO_LongOverflowAdd(iA, iB)

      CO_FF = iA
      Exit Function
    Catch
      Throw
    End Try
  End Function
#End Region

#Region "Cycle Round 2"
  ''' <summary>
  ''' Round-two step with the same pattern, using (iB And iD) Or (iC And Not iD), so each bit of iD
  ''' chooses between iB and iC.
  ''' </summary>
  Private Function CO_GG(ByRef iA As Long, _
                           ByVal iB As Long, _
                           ByVal iC As Long, _
                           ByVal iD As Long, _
                           ByVal iX As Long, _
                           ByVal [iS] As Long, _
                           ByVal iAC As Long) As Long
    Try

      iA = CO_LongOverflowAdd4(iA, (iB And iD) Or (iC And Not iD), iX, iAC)
      iA = CO_LongLeftRotate(iA, [iS])
      iA = CO_LongOverflowAdd(iA, iB)

      CO_GG = iA
      Exit Function
    Catch
      Throw
    End Try
  End Function

#End Region

#Region "Cycle Round 3"
  ''' <summary>
  ''' Round-three step, using the parity iB Xor iC Xor iD in the same add, rotate, add sequence.
  ''' </summary>
  Private Function CO_HH(ByRef iA As Long, _
                         ByVal iB As Long, _
                         ByVal iC As Long, _
                         ByVal iD As Long, _
                         ByVal iX As Long, _
                         ByVal [iS] As Long, _
                         ByVal iAC As Long) As Long
    Try

      iA = CO_LongOverflowAdd4(iA, iB Xor iC Xor iD, iX, iAC)
      iA = CO_LongLeftRotate(iA, [iS])
      iA = CO_LongOverflowAdd(iA, iB)

      CO_HH = iA
      Exit Function
    Catch
      Throw
    End Try
  End Function

#End Region

#Region "Cycle Round 4"
  ''' <summary>
  ''' Round-four step, using iC Xor (iB Or Not iD) in the same add, rotate, add sequence.
  ''' </summary>
  Private Function CO_II(ByRef iA As Long, _
                         ByVal iB As Long, _
                         ByVal iC As Long, _
                         ByVal iD As Long, _
                         ByVal iX As Long, _
                         ByVal [iS] As Long, _
                         ByVal iAC As Long) As Long
    Try

      iA = CO_LongOverflowAdd4(iA, iC Xor (iB Or Not iD), iX, iAC)
      iA = CO_LongLeftRotate(iA, [iS])
      iA = CO_LongOverflowAdd(iA, iB)

      CO_II = iA
      Exit Function
    Catch
      Throw
    End Try
  End Function
#End Region

#End Region

#Region "MultiCycle Function"

  ''' <summary>
  ''' Uses the same split-and-carry addition as CO_LongOverflowAdd, but for four terms. The carry
  ''' can now reach 3, and the final And &amp;HFFFF&amp; discards overflow from the high half.
  ''' </summary>
  Private Function CO_LongOverflowAdd4(ByVal lngValue1 As Long, _
                                       ByVal lngValue2 As Long, _
                                       ByVal lngValue3 As Long, _
                                       ByVal lngValue4 As Long) As Long
    Try
      Dim lngLowWord As Long, lngHighWord As Long, _
          lngRetVal As Long, lngCarry As Long
      'add low 16-bit word
      lngLowWord = (lngValue1 And &HFFFF&) + _
                   (lngValue2 And &HFFFF&) + _
                   (lngValue3 And &HFFFF&) + _
                   (lngValue4 And &HFFFF&)
      lngCarry = lngLowWord \ &H10000

      'add high 16-bit word
      'mask out overflow, which is going to be dropped anyway
      lngHighWord = (CLng((lngValue1 And &HFFFF0000) \ &H10000) + _
                     CLng((lngValue2 And &HFFFF0000) \ &H10000) + _
                     CLng((lngValue3 And &HFFFF0000) \ &H10000) + _
                     CLng((lngValue4 And &HFFFF0000) \ &H10000) + _
                     lngCarry) And &HFFFF&

      lngRetVal = CO_UnsignedToLong(lngHighWord * 65536# + (lngLowWord And &HFFFF&))


      CO_LongOverflowAdd4 = lngRetVal
      Exit Function
    Catch
      Throw
    End Try
  End Function

#End Region

#Region "Left Rotate In Private Scope"
  ' instructs private function to left rotate the incoming long value
  Public Function CO_LongLeftRotate(ByVal lngExpression As Long, ByVal intNumberPositions As Long) As Long
    Try
      Dim lngRetVal As Long

      Dim lngPositionValue As Long, lngSign As Long
      ' The count is reduced modulo 32, so 0 or 32 returns the value untouched; otherwise the loop
      ' handles one bit position per pass.
      intNumberPositions = intNumberPositions Mod 32
      If intNumberPositions = 0 Then
        lngRetVal = lngExpression
      Else
        For lngPositionValue = 1 To intNumberPositions
          ' The top two bits are saved before the doubling, because (lngExpression And &H3FFFFFFF)
          ' * 2 keeps only the low 30 bits. The Or below then sets bits 31 and 30 from that saved
          ' copy.
          lngSign = lngExpression And &HC0000000
          lngExpression = (lngExpression And &H3FFFFFFF) * 2
          lngExpression = lngExpression Or _
                          CLng(lngSign < 0) And &H80000000 Or _
                          CLng((lngSign And &H40000000) <> 0) And &H40000000
        Next

        'return the result
        lngRetVal = lngExpression
      End If
      CO_LongLeftRotate = lngRetVal
    Catch
      Throw
    End Try
  End Function
#End Region

#End Region

#End Region

End Class
End Namespace
