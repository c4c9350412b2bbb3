Imports System.Numerics
Imports System.Security.Cryptography

Namespace App

    ''' <summary>
    ''' The arbitrary-precision integer RsaKeyGenerator and EncodedKeyPair work with, declared in no
    ''' file of the first commit; its members keep the names those callers use. Values are immutable;
    ''' every operation returns a new number.
    ''' </summary>
    Friend Class BigNumber
        Private ReadOnly _value As BigInteger

        ''' <summary>The number one.</summary>
        Friend Shared ReadOnly c02ade3d3cc12485dc3276fb6e6dd9045 As New BigNumber(BigInteger.One)

        Private Sub New(value As BigInteger)
            _value = value
        End Sub

        ''' <summary>A number from its sign (-1, 0 or 1) and big-endian unsigned magnitude.</summary>
        Friend Sub New(sign As Integer, magnitude As Byte())
            Dim little(magnitude.Length) As Byte
            For i As Integer = 0 To magnitude.Length - 1
                little(i) = magnitude(magnitude.Length - 1 - i)
            Next
            Dim v As New BigInteger(little)
            _value = If(sign < 0, -v, If(sign = 0, BigInteger.Zero, v))
        End Sub

        ''' <summary>
        ''' A random number of exactly bitLength bits; with a certainty of 1 or more it is odd and a
        ''' probable prime at that certainty.
        ''' </summary>
        Friend Sub New(bitLength As Integer, certainty As Integer, random As RNGCryptoServiceProvider)
            Do
                Dim v As BigInteger = RandomBits(bitLength, random)
                If bitLength > 0 Then v = v Or BigInteger.Pow(2, bitLength - 1)
                If certainty >= 1 AndAlso bitLength > 1 Then v = v Or BigInteger.One
                _value = v
                If certainty < 1 OrElse IsProbablePrime(v, certainty, random) Then Exit Do
            Loop
        End Sub

        ''' <summary>The number with this value.</summary>
        Friend Shared Function c929f31aeb78967cdc0dbe1aa8461cb3a(value As Long) As BigNumber
            Return New BigNumber(New BigInteger(value))
        End Function

        ''' <summary>This number modulo m, never negative.</summary>
        Friend Function c1e165772a942631d0133f05b8a0342ce(m As BigNumber) As BigNumber
            Dim r As BigInteger = BigInteger.Remainder(_value, m._value)
            If r.Sign < 0 Then r += m._value
            Return New BigNumber(r)
        End Function

        ''' <summary>The remainder of this number divided by x, with the sign of this number.</summary>
        Friend Function c1c373794933211eb47c8703a4bdf08b3(x As BigNumber) As BigNumber
            Return New BigNumber(BigInteger.Remainder(_value, x._value))
        End Function

        ''' <summary>True when this number is probably prime: the chance of a wrong True is below 2^-certainty.</summary>
        Friend Function cdaab79c3f442f5808561cabba4a28ee7(certainty As Integer) As Boolean
            Using rng As New RNGCryptoServiceProvider()
                Return IsProbablePrime(BigInteger.Abs(_value), certainty, rng)
            End Using
        End Function

        ''' <summary>The greatest common divisor of this number and x.</summary>
        Friend Function c059deddf277f7beb94830ffa3205d364(x As BigNumber) As BigNumber
            Return New BigNumber(BigInteger.GreatestCommonDivisor(_value, x._value))
        End Function

        ''' <summary>This number less x.</summary>
        Friend Function cf2af95a8ba155fd09bbf60065836d029(x As BigNumber) As BigNumber
            Return New BigNumber(_value - x._value)
        End Function

        ''' <summary>This number times x.</summary>
        Friend Function cda7c2f03b1c13c2d688534c449439bc3(x As BigNumber) As BigNumber
            Return New BigNumber(_value * x._value)
        End Function

        ''' <summary>The larger of this number and x.</summary>
        Friend Function caad8b9ffcf524dab00046636c0f02978(x As BigNumber) As BigNumber
            Return If(_value >= x._value, Me, x)
        End Function

        ''' <summary>-1, 0 or 1 as this number is less than, equal to or greater than x.</summary>
        Friend Function c3dd99101bd7b81d80294fdd9678ada52(x As BigNumber) As Integer
            Return _value.CompareTo(x._value)
        End Function

        ''' <summary>The inverse of this number modulo m; ArithmeticException when there is none.</summary>
        Friend Function ca2e3ce715835a7ae0a031197c7b7f808(m As BigNumber) As BigNumber
            Dim a As BigInteger = BigInteger.Remainder(_value, m._value)
            If a.Sign < 0 Then a += m._value
            Dim oldR As BigInteger = a, r As BigInteger = m._value
            Dim oldS As BigInteger = BigInteger.One, s As BigInteger = BigInteger.Zero
            While Not r.IsZero
                Dim q As BigInteger = BigInteger.Divide(oldR, r)
                Dim t As BigInteger = r : r = oldR - q * r : oldR = t
                t = s : s = oldS - q * s : oldS = t
            End While
            If Not oldR.IsOne Then Throw New ArithmeticException("BigNumber not invertible.")
            If oldS.Sign < 0 Then oldS += m._value
            Return New BigNumber(oldS)
        End Function

        ''' <summary>The number of bits in the magnitude, not counting the sign.</summary>
        Friend ReadOnly Property c68ccba2d147711b06b5d811bd4539abb As Integer
            Get
                Dim v As BigInteger = BigInteger.Abs(_value)
                Dim n As Integer = 0
                While Not v.IsZero
                    v >>= 1
                    n += 1
                End While
                Return n
            End Get
        End Property

        Public Overrides Function Equals(obj As Object) As Boolean
            Dim other As BigNumber = TryCast(obj, BigNumber)
            Return other IsNot Nothing AndAlso other._value.Equals(_value)
        End Function

        Public Overrides Function GetHashCode() As Integer
            Return _value.GetHashCode()
        End Function

        Public Overrides Function ToString() As String
            Return _value.ToString()
        End Function

        Private Shared Function RandomBits(bitLength As Integer, random As RNGCryptoServiceProvider) As BigInteger
            If bitLength <= 0 Then Return BigInteger.Zero
            Dim bytes((bitLength + 7) \ 8) As Byte
            random.GetBytes(bytes)
            bytes(bytes.Length - 1) = 0
            Dim extra As Integer = (bytes.Length - 1) * 8 - bitLength
            If extra > 0 Then bytes(bytes.Length - 2) = CByte(bytes(bytes.Length - 2) And (&HFF >> extra))
            Return New BigInteger(bytes)
        End Function

        ' Miller-Rabin with (certainty + 1) \ 2 random bases, each round halving the chance of error twice.
        Private Shared Function IsProbablePrime(n As BigInteger, certainty As Integer, random As RNGCryptoServiceProvider) As Boolean
            If certainty < 1 Then Return True
            If n < 2 Then Return False
            For Each small As Integer In {2, 3, 5, 7, 11, 13, 17, 19, 23, 29, 31, 37}
                If n = small Then Return True
                If BigInteger.Remainder(n, small).IsZero Then Return False
            Next
            Dim d As BigInteger = n - 1
            Dim r As Integer = 0
            While d.IsEven
                d >>= 1
                r += 1
            End While
            Dim bits As Integer = New BigNumber(n).c68ccba2d147711b06b5d811bd4539abb
            For round As Integer = 1 To Math.Max(1, (certainty + 1) \ 2)
                Dim a As BigInteger
                Do
                    a = RandomBits(bits, random)
                Loop While a < 2 OrElse a >= n - 1
                Dim x As BigInteger = BigInteger.ModPow(a, d, n)
                If x.IsOne OrElse x = n - 1 Then Continue For
                Dim composite As Boolean = True
                For i As Integer = 1 To r - 1
                    x = BigInteger.ModPow(x, 2, n)
                    If x = n - 1 Then
                        composite = False
                        Exit For
                    End If
                Next
                If composite Then Return False
            Next
            Return True
        End Function
    End Class

    ''' <summary>The base FlagValue takes; it adds nothing of its own.</summary>
    Friend Class ValueBase
    End Class

    ''' <summary>
    ''' The private half RsaKeyGenerator hands to FlagPair: the modulus and exponents with the two
    ''' primes and the CRT values, under the name its caller uses. Its flag is True, as FlagPair requires.
    ''' </summary>
    Friend Class c6714de3e89832a7c99bc414130cb0c2c
        Inherits EncodedKeyPair

        Friend Sub New(modulus As BigNumber, publicExponent As BigNumber, privateExponent As BigNumber, p As BigNumber, q As BigNumber, dp As BigNumber, dq As BigNumber, qInverse As BigNumber)
            MyBase.New(True, modulus, privateExponent)
            Me.PublicExponent = publicExponent
            Me.P = p
            Me.Q = q
            Me.DP = dp
            Me.DQ = dq
            Me.QInverse = qInverse
        End Sub

        Friend ReadOnly Property PublicExponent As BigNumber
        Friend ReadOnly Property P As BigNumber
        Friend ReadOnly Property Q As BigNumber
        Friend ReadOnly Property DP As BigNumber
        Friend ReadOnly Property DQ As BigNumber
        Friend ReadOnly Property QInverse As BigNumber
    End Class

End Namespace
