' Builds an RSA-style key pair from the source set by UseSource, which must be called before
' GenerateKeyPair, or _source is Nothing. GenerateKeyPair draws two BigNumber values of about half
' the requested bits each, retrying whenever a test fails. It then derives the remaining values
' and returns them as a FlagPair whose first item holds the modulus and public exponent.
Namespace App

    Friend Class RsaKeyGenerator

        Private Const DefaultCertainty As Int32 = 12
        Dim _source As PrimeSource

        Private Shared ReadOnly PublicExponent As BigNumber = BigNumber.c929f31aeb78967cdc0dbe1aa8461cb3a(65537L)

        Friend Sub UseSource(ByVal source As RandomBitSource)

            If TypeOf source Is PrimeSource Then
                _source = DirectCast(source, PrimeSource)
            Else
                ' A plain RandomBitSource is wrapped with the shared exponent built from 65537 and
                ' a certainty of 12, keeping its generator and bit length.
                _source = New PrimeSource(PublicExponent, source.Random, source.BitLength, DefaultCertainty)
            End If
        End Sub

        Friend Function GenerateKeyPair() As FlagPair

            ' The extra bit goes to p: for BitLength 1025, halfBits is 1026 \ 2 = 513 and
            ' otherBits is 512.
            Dim halfBits = (_source.BitLength + 1) \ 2
            Dim otherBits = _source.BitLength - halfBits

            Dim exponent = _source.Candidate
            Dim p As BigNumber
            Dim q As BigNumber
            Dim modulus As BigNumber
            Dim temp As BigNumber
            Dim pMinus1 As BigNumber
            Dim qMinus1 As BigNumber

            ''
            '' find a probable prime p with gcd(p - 1, e) = 1
            ''

Restart:

            ' Each failed check jumps back to Restart and draws a fresh p; there is no limit on
            ' attempts.
            p = New BigNumber(halfBits, 1, _source.Random)
            If p.c1e165772a942631d0133f05b8a0342ce(exponent).Equals(BigNumber.c02ade3d3cc12485dc3276fb6e6dd9045) Then
                GoTo Restart
            End If
            If Not p.cdaab79c3f442f5808561cabba4a28ee7(_source.Certainty) Then
                GoTo Restart
            End If
            If Not exponent.c059deddf277f7beb94830ffa3205d364(p.cf2af95a8ba155fd09bbf60065836d029(BigNumber.c02ade3d3cc12485dc3276fb6e6dd9045)).Equals(BigNumber.c02ade3d3cc12485dc3276fb6e6dd9045) Then
                GoTo Restart
            End If

            ''
            '' find a second probable prime q that is not equal to p
            '' and gives a modulus of the requested bit length
            ''

Restart1:

            ' Failures here redraw only q while p stays as chosen, and a q equal to p is rejected
            ' first.
            q = New BigNumber(otherBits, 1, _source.Random)
            If q.Equals(p) Then
                GoTo Restart1
            End If
            If q.c1e165772a942631d0133f05b8a0342ce(exponent).Equals(BigNumber.c02ade3d3cc12485dc3276fb6e6dd9045) Then
                GoTo Restart1
            End If
            If Not q.cdaab79c3f442f5808561cabba4a28ee7(_source.Certainty) Then
                GoTo Restart1
            End If
            If Not exponent.c059deddf277f7beb94830ffa3205d364(q.cf2af95a8ba155fd09bbf60065836d029(BigNumber.c02ade3d3cc12485dc3276fb6e6dd9045)).Equals(BigNumber.c02ade3d3cc12485dc3276fb6e6dd9045) Then
                GoTo Restart1
            End If

            modulus = p.cda7c2f03b1c13c2d688534c449439bc3(q)

            If modulus.c68ccba2d147711b06b5d811bd4539abb <> _source.BitLength Then
                ' On a length mismatch, p is replaced by p.caad8b9ffcf524dab00046636c0f02978(q)
                ' before q is drawn again, so the next modulus uses that result.
                p = p.caad8b9ffcf524dab00046636c0f02978(q)
                GoTo Restart1
            End If

            ''
            '' make sure P is greater than Q
            ''

            If p.c3dd99101bd7b81d80294fdd9678ada52(q) < 0 Then
                ' The swap comes before pMinus1, qMinus1 and qInverse are derived, so those values
                ' follow the final order of p and q.
                temp = p
                p = q
                q = temp
            End If

            ''
            '' The Private Exponent
            ''

            pMinus1 = p.cf2af95a8ba155fd09bbf60065836d029(BigNumber.c02ade3d3cc12485dc3276fb6e6dd9045)
            qMinus1 = q.cf2af95a8ba155fd09bbf60065836d029(BigNumber.c02ade3d3cc12485dc3276fb6e6dd9045)
            temp = pMinus1.cda7c2f03b1c13c2d688534c449439bc3(qMinus1)

            Dim privateExponent = exponent.ca2e3ce715835a7ae0a031197c7b7f808(temp)

            ''
            '' e and n are already public information
            ''
            '' stuff the precomputed crt info into a class and return it
            ''

            Dim dp = privateExponent.c1c373794933211eb47c8703a4bdf08b3(pMinus1)
            Dim dq = privateExponent.c1c373794933211eb47c8703a4bdf08b3(qMinus1)
            Dim qInverse = q.ca2e3ce715835a7ae0a031197c7b7f808(p)

            ' FlagPair rejects a True flag on its first item, so the EncodedKeyPair gets False.
            ' Its Primary is the modulus and its Secondary is the public exponent.
            Return New FlagPair(New EncodedKeyPair(False, modulus, exponent), New c6714de3e89832a7c99bc414130cb0c2c(modulus, exponent, privateExponent, p, q, dp, dq, qInverse))

        End Function

    End Class

End Namespace
