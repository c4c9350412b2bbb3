' Extends RandomBitSource with a BigNumber candidate and a certainty count, both fixed at
' construction. The base constructor still rejects a missing random generator and a bit length
' below 1, so every PrimeSource carries valid values for both.
Namespace App


    Friend Class PrimeSource
        Inherits RandomBitSource

        Private ReadOnly _candidate As BigNumber

        Private ReadOnly _certainty As Integer

        Friend Sub New(ByVal candidate As BigNumber, ByVal random As System.Security.Cryptography.RNGCryptoServiceProvider, ByVal bitLength As Integer, ByVal certainty As Integer)
            MyBase.New(random, bitLength)
            Me._candidate = candidate
            Me._certainty = certainty
        End Sub

        Friend ReadOnly Property Candidate As BigNumber
            Get
                Return _candidate
            End Get
        End Property

        Friend ReadOnly Property Certainty As Integer
            Get
                Return _certainty
            End Get
        End Property

    End Class


End Namespace
