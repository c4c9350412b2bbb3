' Holds two BigNumber values under a False flag and reads them from a byte buffer of
' length-prefixed blocks. WriteBlock and ReadBlock mirror each other: a block is a two-byte length
' from BitConverter followed by the raw bytes. FromBytes skips a three-byte header and then reads
' two blocks in order, primary first.
Namespace App

    Friend Class EncodedKeyPair
        Inherits FlagValue
        Friend ReadOnly _primary As BigNumber
        Friend ReadOnly _secondary As BigNumber

        Friend Sub New(flag As Boolean, primary As BigNumber, secondary As BigNumber)
            MyBase.New(flag)

            Me._primary = primary
            Me._secondary = secondary
        End Sub

        Friend ReadOnly Property Primary As BigNumber
            Get
                Return _primary
            End Get
        End Property

        Friend ReadOnly Property Secondary As BigNumber
            Get
                Return _secondary
            End Get
        End Property

        Friend Shared Function WriteBlock(ByVal data As Byte(), ByVal target As Byte(), ByVal offset As Integer) As Integer

            ''
            '' Byte length info
            ''

            Dim lengthBytes As Byte() = New Byte(2 - 1) {}

            ' CShort overflows for data longer than 32767 bytes, and target needs room for offset
            ' + 2 + data.Length. Example: 3 bytes written at offset 10 fill positions 10 to 14,
            ' and the call returns 15.
            lengthBytes = BitConverter.GetBytes(CShort(data.Length))
            lengthBytes.CopyTo(target, offset)
            offset += 2

            ''
            '' Data
            ''

            data.CopyTo(target, offset)
            offset += data.Length
            Return offset
        End Function

        Friend Shared Function ReadBlock(ByVal data As Byte(), ByRef offset As Integer) As Byte()

            ''
            '' Byte length info
            ''

            Dim length As Integer = BitConverter.ToInt16(data, offset)
            offset += 2

            ''
            '' Data
            ''

            Dim block As Byte() = New Byte(length - 1) {}
            System.Array.Copy(data, offset, block, 0, length)
            offset += length
            Return block
        End Function

        Friend Shared Function FromBytes(ByVal data As Byte()) As EncodedKeyPair

            ''
            '' Version-specific handling of data
            ''

            Dim offset As Integer = 3
            Dim primaryBytes As Byte() = ReadBlock(data, offset)
            Dim secondaryBytes As Byte() = ReadBlock(data, offset)

            ''
            '' Construct compound object
            ''

            Return New EncodedKeyPair(False, New BigNumber(1, primaryBytes), New BigNumber(1, secondaryBytes))
        End Function

    End Class

End Namespace
