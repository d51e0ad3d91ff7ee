Imports System.Security.Cryptography

Namespace App
Friend Class BlockCipher
    Private engine As RsaEngine

    ''' <summary>
    ''' Return the name for the algorithm used internally in OpenPGP.
    ''' </summary>
    Friend ReadOnly Property Label() As String
        Get
            Return "RSA/NONE/PKCS1"
        End Get
    End Property

    ''' <summary>
    ''' initialise the RSA engine.
    ''' </summary>
    ''' <param name="forEncryption">true if we are encrypting, false otherwise.</param>
    ''' <param name="parameters">the necessary RSA key parameters.</param>
    Friend Sub Initialize(ByVal forEncryption As Boolean, ByVal parameters As IKeyBlob)
        If engine Is Nothing Then
            engine = New RsaEngine()
        End If

        Me.engine.SetKey(forEncryption, parameters)
    End Sub

    Friend Function InputBlockSize() As Integer
        Return engine.InputSize()
    End Function

    Friend Function OutputBlockSize() As Integer
        Return engine.OutputSize()
    End Function

    ''' <summary>
    ''' Process a single block using the basic RSA algorithm.
    ''' </summary>
    ''' <exception cref="InvalidOperationException">
    ''' the engine has not been initialised.
    ''' </exception>
    Friend Function ProcessBlock(ByVal inBuf As Byte(), ByVal inOff As Integer, ByVal inLen As Integer) As Byte()
        If engine Is Nothing Then
            Throw New InvalidOperationException("RSA engine not initialised")
        End If

        Return engine.ToPaddedBytes(engine.ExponentiateCrt(engine.CopyInput(inBuf, inOff, inLen)))
    End Function

    Friend Shared Function GenerateKeyPair(ByVal strength As Integer) As EndpointPair
        Dim builder As New CurveBuilder()
        builder.Load(New RandomSource(New RNGCryptoServiceProvider(), strength))
        Dim pair As EndpointPair = builder.GenerateParameters()
        Return pair
    End Function

    ''' <summary>
    ''' Using a OpenPGP key that contains a RSA key, decrypt a RSA-encrypted
    ''' OpenPGP Packet.
    ''' </summary>
    ''' <param name="data">
    ''' The OpenPGP packet encrypoted with RSA
    ''' </param>
    ''' <param name="key">
    ''' The byte array containing the OpenPGP key.
    ''' </param>
    ''' <returns>
    ''' The byte array containing the data unwrapped with RSA cipher.
    ''' </returns>
    Friend Shared Function Decrypt(ByVal data As Byte(), ByVal key As Byte()) As Byte()
        Dim eng As New BlockCipher()

        Dim wkey As IKeyBlob
        If key(0) = 0 Then
            wkey = PublicKeyBlob.ParsePublic(key)
        Else
            wkey = PrivateKeyBlob.ParsePublic(key)
        End If

        eng.Initialize(False, wkey)

        Dim blockSize As Integer = eng.InputBlockSize()

        Dim output As New ArrayList()
        Dim cPos As Integer = 0

        While cPos < data.Length
            Dim len As Integer = Math.Min(blockSize, data.Length - cPos)

            output.AddRange(eng.ProcessBlock(data, cPos, len))

            cPos += blockSize
        End While

        Return DirectCast(output.ToArray(GetType(Byte)), Byte())
    End Function

    ''' <summary>
    ''' Using a OpenPGP key that contains a RSA key, encrypt an
    ''' OpenPGP Packet.
    ''' </summary>
    ''' <param name="data">
    ''' The OpenPGP packet to encrypt with RSA
    ''' </param>
    ''' <param name="key">
    ''' The byte array containing the OpenPGP key.
    ''' </param>
    ''' <returns>
    ''' The byte array containing the data wrapped with RSA cipher.
    ''' </returns>
    Friend Shared Function Encrypt(ByVal data As Byte(), ByVal key As Byte()) As Byte()
        Dim eng As New BlockCipher()

        Dim wkey As IKeyBlob
        If key(0) = 0 Then
            wkey = PublicKeyBlob.ParsePublic(key)
        Else
            wkey = PrivateKeyBlob.ParsePublic(key)
        End If

        eng.Initialize(True, wkey)

        Dim blockSize As Integer = eng.InputBlockSize()

        Dim output As New ArrayList()
        Dim cPos As Integer = 0

        While cPos < data.Length
            Dim len As Integer = Math.Min(blockSize, data.Length - cPos)

            output.AddRange(eng.ProcessBlock(data, cPos, len))

            cPos += blockSize
        End While

        Return DirectCast(output.ToArray(GetType(Byte)), Byte())
    End Function
End Class

Friend Class RsaEngine
    Private key As PublicKeyBlob
    Private forEncryption As Boolean
    Private bitSize As Integer

    ''' <summary>
    ''' initialise the RSA engine.
    ''' </summary>
    ''' <param name="forEncryption">true if we are encrypting, false otherwise.</param>
    ''' <param name="param">the necessary RSA key parameters.</param>
    Friend Sub SetKey(ByVal forEncryption As Boolean, ByVal param As IKeyBlob)
        Me.key = DirectCast(param, PublicKeyBlob)
        Me.forEncryption = forEncryption
        Me.bitSize = Me.key.Modulus.JB

    End Sub

    ''' <summary>
    ''' Return the maximum size for an input block to this engine.
    ''' For RSA this is always one byte less than the key size on
    ''' encryption, and the same length as the key size on decryption.
    ''' </summary>
    ''' <returns>maximum size for an input block.</returns>
    Friend Function InputSize() As Integer
        If forEncryption Then
            Return (bitSize - 1) \ 8
        Else
            Return (bitSize + 7) \ 8
        End If
    End Function

    ''' <summary>
    ''' Return the maximum size for an output block to this engine.
    ''' For RSA this is always one byte less than the key size on
    ''' decryption, and the same length as the key size on encryption.
    ''' </summary>
    ''' <returns>maximum size for an output block.</returns>
    Friend Function OutputSize() As Integer
        If forEncryption Then
            Return (bitSize + 7) \ 8
        Else
            Return (bitSize - 1) \ 8
        End If
    End Function

    Friend Function CopyInput(ByVal inBuf As Byte(), ByVal inOff As Integer, ByVal inLen As Integer) As BigNumber
        Dim reqdLen As Integer
        If Not forEncryption Then
            reqdLen = InputSize()
        Else
            reqdLen = (bitSize - 1 + 7) \ 8
        End If

        Dim block As Byte()

        If inOff = 0 AndAlso inLen = inBuf.Length Then
            block = inBuf
        Else
            block = New Byte(inLen - 1) {}
            Array.Copy(inBuf, inOff, block, 0, inLen)
        End If

        Return New BigNumber(1, block)
    End Function

    Friend Function ToPaddedBytes(ByVal result As BigNumber) As Byte()
        Dim output As Byte() = result.ZC()

        If forEncryption Then
            Dim outSize As Integer = OutputSize()
            If output.Length < outSize Then
                ' have ended up with less bytes than normal, lengthen
                Dim tmp As Byte() = New Byte(outSize - 1) {}

                output.CopyTo(tmp, tmp.Length - output.Length)
                output = tmp
            End If
        End If

        Return output
    End Function

    Friend Function ExponentiateCrt(ByVal input As BigNumber) As BigNumber
        If Not TypeOf Me.key Is PrivateKeyBlob Then
            Return input.DC(Me.key.Exponent, Me.key.Modulus)
        Else
            Dim crtKey As PrivateKeyBlob = DirectCast(Me.key, PrivateKeyBlob)

            Dim p As BigNumber = crtKey.PrimeP
            Dim q As BigNumber = crtKey.PrimeQ
            Dim dP As BigNumber = crtKey.DP
            Dim dQ As BigNumber = crtKey.DQ
            Dim qInv As BigNumber = crtKey.QInverse

            ' mP = ((input Mod p) ^ dP)) Mod p
            Dim mP As BigNumber = input.QC(p).DC(dP, p)

            ' mQ = ((input Mod q) ^ dQ)) Mod q
            Dim mQ As BigNumber = input.QC(q).DC(dQ, q)

            ' h = qInv * (mP - mQ) Mod p
            Dim h As BigNumber = mP.WC(mQ)
            h = h.FC(qInv)
            h = h.ZB(p)

            ' m = h * q + mQ
            Dim m As BigNumber = h.FC(q)
            m = m.DB(mQ)

            Return m
        End If
    End Function
End Class
End Namespace
