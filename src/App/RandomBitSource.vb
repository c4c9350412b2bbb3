' Bundles a cryptographic random generator with a requested bit length for later key generation.
Namespace App

    Friend Class RandomBitSource
        Private _random As System.Security.Cryptography.RNGCryptoServiceProvider
        Private _bitLength As Int32

        Friend Sub New(random As System.Security.Cryptography.RNGCryptoServiceProvider, bitLength As Int32)
            ' Validation runs before any field is set, so a rejected source never exists. Nothing
            ' for random, or a bit length of 0 or less, throws with texts from StringTable.
            If random Is Nothing Then Throw New ArgumentNullException(StringTable.ReadString(4401412))
            If bitLength < 1 Then Throw New ArgumentException(StringTable.ReadString(4401425), StringTable.ReadString(4401492))
            Me._random = random
            Me._bitLength = bitLength
        End Sub

        Friend ReadOnly Property Random As System.Security.Cryptography.RNGCryptoServiceProvider
            Get
                Return Me._random
            End Get
        End Property

        Friend ReadOnly Property BitLength As Int32
            Get
                Return Me._bitLength
            End Get
        End Property

    End Class

End Namespace
