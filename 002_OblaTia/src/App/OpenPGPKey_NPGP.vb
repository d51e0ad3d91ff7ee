Imports System.Security.Cryptography

Namespace App
''' <summary>
''' Holds a modulus and exponent and defines the length-prefixed field format that PrivateKeyBlob
''' shares. The flag passed to the FlagHolder base is False when ParsePublic builds the object and
''' True when it is built through PrivateKeyBlob.
''' </summary>
Friend Class PublicKeyBlob
    Inherits FlagHolder
    Friend Sub New(ByVal isPrivate As Boolean, ByVal modulus As BigNumber, ByVal exponent As BigNumber)
        MyBase.New(isPrivate)
        Me.ModulusValue = modulus
        Me.ExponentValue = exponent
    End Sub

    Friend ReadOnly Property Modulus() As BigNumber
        Get
            Return Me.ModulusValue
        End Get
    End Property
    Friend ReadOnly Property Exponent() As BigNumber
        Get
            Return Me.ExponentValue
        End Get
    End Property
    Friend ReadOnly ModulusValue, ExponentValue As BigNumber
    ''' <summary>
    ''' Writes a 2-byte length and then the field bytes, and returns the offset just past them so
    ''' calls can be chained. For example, a 3-byte field at offset 3 puts its length at 3–4 and its
    ''' bytes at 5–7, and the call returns 8. The length uses BitConverter's machine byte order, and
    ''' CShort throws OverflowException for fields longer than 32767 bytes.
    ''' </summary>
    Friend Shared Function WriteField(ByVal field As Byte(), ByVal target As Byte(), ByVal offset As Integer) As Integer
        Dim lengthBytes As Byte() = New Byte(2 - 1) {}
        lengthBytes = BitConverter.GetBytes(CShort(field.Length))
        lengthBytes.CopyTo(target, offset)
        offset += 2
        field.CopyTo(target, offset)
        offset += field.Length
        Return offset
    End Function

    ''' <summary>
    ''' Mirrors WriteField: it reads the 2-byte length with BitConverter, copies that many bytes and
    ''' moves the caller's offset past them. Successive calls therefore walk the fields in the order
    ''' they were written. If data is too short for the stated length, Array.Copy throws.
    ''' </summary>
    Friend Shared Function ReadField(ByVal data As Byte(), ByRef offset As Integer) As Byte()
        Dim length As Integer = BitConverter.ToInt16(data, offset)
        offset += 2
        Dim field As Byte() = New Byte(length - 1) {}
        Array.Copy(data, offset, field, 0, length)
        offset += length
        Return field
    End Function

    ''' <summary>
    ''' Skips the 3-byte header (flag byte and bit length) that ExportPublic writes, then reads the
    ''' modulus and the exponent. The header itself is not checked.
    ''' </summary>
    Friend Shared Function ParsePublic(ByVal data As Byte()) As PublicKeyBlob
        Dim offset As Integer = 3 'public key offset
        Dim modulusBytes As Byte() = ReadField(data, offset)
        Dim exponentBytes As Byte() = ReadField(data, offset)
        Return New PublicKeyBlob(False, New BigNumber(1, modulusBytes), New BigNumber(1, exponentBytes))
    End Function
End Class

Friend Class PrivateKeyBlob
    Inherits PublicKeyBlob

    ''' <summary>
    ''' The private exponent goes to the base class, so Exponent and ExponentValue return it on this
    ''' type. The public exponent is kept separately in mPublicExponent.
    ''' </summary>
    Friend Sub New(ByVal modulus As BigNumber, ByVal publicExponent As BigNumber, ByVal exponent As BigNumber, ByVal primeP As BigNumber, ByVal primeQ As BigNumber, ByVal dP As BigNumber, ByVal dQ As BigNumber, ByVal qInverse As BigNumber)
        MyBase.New(True, modulus, exponent)
        Me.mPublicExponent = publicExponent
        Me.mPrimeP = primeP
        Me.mPrimeQ = primeQ
        Me.mDP = dP
        Me.mDQ = dQ
        Me.mQInverse = qInverse
    End Sub

    ''' <summary>
    ''' Layout: byte 0 is 1 and bytes 1–2 hold CShort(mPrimeQ.JB). Eight length-prefixed fields
    ''' follow, in the order modulus, private exponent, public exponent, P, Q, DP, DQ, QInverse.
    ''' </summary>
    Friend Function ExportPrivate() As Byte()
        Dim modulusBytes As Byte() = Me.ModulusValue.ZC()
        Dim exponentBytes As Byte() = Me.ExponentValue.ZC()
        Dim publicExponentBytes As Byte() = Me.mPublicExponent.ZC()
        Dim primePBytes As Byte() = Me.mPrimeP.ZC()
        Dim primeQBytes As Byte() = Me.mPrimeQ.ZC()
        Dim dpBytes As Byte() = Me.mDP.ZC()
        Dim dqBytes As Byte() = Me.mDQ.ZC()
        Dim qInverseBytes As Byte() = Me.mQInverse.ZC()
        ' 19 is the 3 header bytes plus eight 2-byte length prefixes. For example, fields
        ' totalling 1000 bytes give a 1019-byte blob, which the WriteField calls fill exactly.
        Dim blob As Byte() = New Byte(19 + modulusBytes.Length + exponentBytes.Length + publicExponentBytes.Length + primePBytes.Length + primeQBytes.Length + dpBytes.Length + dqBytes.Length + qInverseBytes.Length - 1) {}
        blob(0) = 1
        Dim bitLengthBytes As Byte() = BitConverter.GetBytes(CShort(Me.mPrimeQ.JB))
        bitLengthBytes.CopyTo(blob, 1)
        Dim offset As Integer = 3
        offset = PublicKeyBlob.WriteField(modulusBytes, blob, offset)
        offset = PublicKeyBlob.WriteField(exponentBytes, blob, offset)
        offset = PublicKeyBlob.WriteField(publicExponentBytes, blob, offset)
        offset = PublicKeyBlob.WriteField(primePBytes, blob, offset)
        offset = PublicKeyBlob.WriteField(primeQBytes, blob, offset)
        offset = PublicKeyBlob.WriteField(dpBytes, blob, offset)
        offset = PublicKeyBlob.WriteField(dqBytes, blob, offset)
        offset = PublicKeyBlob.WriteField(qInverseBytes, blob, offset)

        Return blob
    End Function

    ''' <summary>
    ''' Uses the same header with byte 0 set to 0, followed only by the modulus and the public
    ''' exponent. This is the layout that PublicKeyBlob.ParsePublic reads back.
    ''' </summary>
    Friend Function ExportPublic() As Byte()
        Dim modulusBytes As Byte() = Me.ModulusValue.ZC()
        Dim exponentBytes As Byte() = Me.mPublicExponent.ZC()
        ' 7 is the 3 header bytes plus two 2-byte length prefixes.
        Dim blob As Byte() = New Byte(modulusBytes.Length + exponentBytes.Length + 7 - 1) {}
        blob(0) = 0
        Dim bitLengthBytes As Byte() = BitConverter.GetBytes(CShort(Me.mPrimeQ.JB))
        bitLengthBytes.CopyTo(blob, 1)
        Dim offset As Integer = 3
        offset = PublicKeyBlob.WriteField(modulusBytes, blob, offset)
        offset = PublicKeyBlob.WriteField(exponentBytes, blob, offset)
        Return blob
    End Function

    ''' <summary>
    ''' Despite its name, this reads the eight-field layout of ExportPrivate in the same order. The
    ''' second field becomes the private exponent and the third the public one. Byte 0 is skipped
    ''' without being checked.
    ''' </summary>
    Friend Shadows Shared Function ParsePublic(ByVal data As Byte()) As PrivateKeyBlob
        Dim offset As Integer = 3

        Dim modulusBytes As Byte() = PublicKeyBlob.ReadField(data, offset)
        Dim exponentBytes As Byte() = PublicKeyBlob.ReadField(data, offset)
        Dim publicExponentBytes As Byte() = PublicKeyBlob.ReadField(data, offset)
        Dim primePBytes As Byte() = PublicKeyBlob.ReadField(data, offset)
        Dim primeQBytes As Byte() = PublicKeyBlob.ReadField(data, offset)
        Dim dpBytes As Byte() = PublicKeyBlob.ReadField(data, offset)
        Dim dqBytes As Byte() = PublicKeyBlob.ReadField(data, offset)
        Dim qInverseBytes As Byte() = PublicKeyBlob.ReadField(data, offset)

        Return New PrivateKeyBlob(New BigNumber(1, modulusBytes), New BigNumber(1, publicExponentBytes), New BigNumber(1, exponentBytes), New BigNumber(1, primePBytes), New BigNumber(1, primeQBytes), New BigNumber(1, dpBytes), New BigNumber(1, dqBytes), New BigNumber(1, qInverseBytes))
    End Function

    ''' <summary>
    ''' Assembles four bytes in little-endian order whatever the platform; for example, bytes 01 02
    ''' 00 00 give 513.
    ''' </summary>
    Private Shared Function ReadInt32(ByVal data As Byte(), ByVal offset As Integer) As Integer
        Return (((CInt(data(offset + 3)) << 24)) Or ((CInt(data(offset + 2)) << 16)) Or ((CInt(data(offset + 1)) << 8)) Or CInt(data(offset)))
    End Function

    ''' <summary>
    ''' Unsigned twin of ReadInt32, used for the header constant so that a set high bit does not
    ''' produce a negative value.
    ''' </summary>
    Private Shared Function ReadUInt32(ByVal data As Byte(), ByVal offset As Integer) As UInteger
        Return CType((CUInt(data(offset + 3)) << 24 Or (CUInt(data(offset + 2)) << 16) Or (CUInt(data(offset + 1)) << 8) Or CUInt(data(offset))), UInteger)
    End Function

    ''' <summary>
    ''' Returns the bytes from the first nonzero one onward; for example, {0,0,5,7} gives {5,7}. An
    ''' all-zero or empty array gives Nothing rather than an empty array.
    ''' </summary>
    Private Shared Function TrimLeadingZeros(ByVal data As Byte()) As Byte()
        For index As Integer = 0 To data.Length - 1
            If data(index) = 0 Then
                Continue For
            End If
            Dim trimmed As Byte() = New Byte(data.Length - index - 1) {}
            Buffer.BlockCopy(data, index, trimmed, 0, trimmed.Length)
            Return trimmed
        Next

        Return Nothing
    End Function

    ''' <param name="blob">
    ''' The byte array containing the OpenPGP private key.
    ''' </param>
    ''' <param name="startIndex">
    ''' The beginning offset of the OpenPGP private key in array <paramref name="blob"/>
    ''' </param>
    Friend Shared Function FromBlob(ByVal blob As Byte(), ByVal startIndex As Integer) As PrivateKeyBlob
        ' These two checks cover a null array and a start index at or beyond its end. Everything
        ' after them is read at fixed offsets from startIndex.
        If blob Is Nothing Then Throw New ArgumentNullException("encoding is null.")
        If startIndex >= blob.Length Then Throw New ArgumentException("beginIdx > encoding.length")

        ' Any failure inside the block is rewrapped as one CryptographicException with the
        ' original as its inner exception. This includes the format check's own exception and
        ' index errors from a short blob.
        Try
            ' The bytes at startIndex must be 07 02 00 00, and the little-endian value at
            ' startIndex+8 must equal this constant. Bytes 4–7 are not examined.
            If Not (blob(startIndex) = &H7) OrElse Not (blob(startIndex + 1) = &H2) OrElse Not (blob(startIndex + 2) = 0) OrElse Not (blob(startIndex + 3) = 0) OrElse Not (ReadUInt32(blob, startIndex + 8) = &H32415352UI) Then
                Throw New CryptographicException("Private key not in OpenPGP format.")
            End If

            ' Key size in bits, read in little-endian order; it fixes every field length that
            ' follows.
            Dim bitLength As Integer = ReadInt32(blob, startIndex + 12)

            Dim publicExponentBytes As Byte() = New Byte(4 - 1) {}
            Buffer.BlockCopy(blob, startIndex + 16, publicExponentBytes, 0, publicExponentBytes.Length)
            ' Here and in each field below, the stored bytes are reversed before being passed to
            ' BigNumber.
            Array.Reverse(publicExponentBytes)

            Dim offset As Integer = startIndex + 20
            ' Byte length of the modulus. For example, 2048 bits gives 256 bytes and a halfLength
            ' of 128, so the blob needs 20 + 256 + 5×128 + 256 = 1172 bytes after startIndex. A
            ' bit length not divisible by 8 loses its remainder.
            Dim modulusLength As Integer = bitLength >> 3
            Dim modulusBytes As Byte() = New Byte(modulusLength - 1) {}
            Buffer.BlockCopy(blob, offset, modulusBytes, 0, modulusLength)
            Array.Reverse(modulusBytes)

            offset = offset + modulusLength
            ' P, Q, DP, DQ and QInverse each take half the modulus length and are read back to
            ' back in that order.
            Dim halfLength As Integer = modulusLength >> 1
            Dim primePBytes As Byte() = New Byte(halfLength - 1) {}
            Buffer.BlockCopy(blob, offset, primePBytes, 0, halfLength)
            Array.Reverse(primePBytes)

            offset += halfLength
            Dim primeQBytes As Byte() = New Byte(halfLength - 1) {}
            Buffer.BlockCopy(blob, offset, primeQBytes, 0, halfLength)
            Array.Reverse(primeQBytes)

            offset += halfLength
            Dim dpBytes As Byte() = New Byte(halfLength - 1) {}
            Buffer.BlockCopy(blob, offset, dpBytes, 0, halfLength)
            Array.Reverse(dpBytes)

            offset += halfLength
            Dim dqBytes As Byte() = New Byte(halfLength - 1) {}
            Buffer.BlockCopy(blob, offset, dqBytes, 0, halfLength)
            Array.Reverse(dqBytes)

            offset += halfLength
            Dim qInverseBytes As Byte() = New Byte(halfLength - 1) {}
            Buffer.BlockCopy(blob, offset, qInverseBytes, 0, halfLength)
            Array.Reverse(qInverseBytes)

            offset += halfLength
            Dim exponentBytes As Byte() = New Byte(modulusLength - 1) {}
            ' Only the private exponent is guarded. If the blob ends early, the copy is skipped
            ' and exponentBytes keeps its freshly allocated contents instead of throwing.
            If offset + modulusLength <= blob.Length Then
                Buffer.BlockCopy(blob, offset, exponentBytes, 0, modulusLength)
                Array.Reverse(exponentBytes)

            End If
            ' The 4-byte value from offset 16 goes in as the public exponent and the trailing
            ' field as the private one, matching the constructor's argument order.
            Return New PrivateKeyBlob(New BigNumber(1, modulusBytes), New BigNumber(1, publicExponentBytes), New BigNumber(1, exponentBytes), New BigNumber(1, primePBytes), New BigNumber(1, primeQBytes), New BigNumber(1, dpBytes), New BigNumber(1, dqBytes), New BigNumber(1, qInverseBytes))
        Catch ex As Exception
            Throw New CryptographicException("Private key not in OpenPGP format.", ex)
        End Try
    End Function

    ''' <summary>
    ''' Read-only views of fields set in the constructor; nothing changes them afterwards.
    ''' </summary>
    Friend ReadOnly Property PublicExponent() As BigNumber
        Get
            Return Me.mPublicExponent
        End Get
    End Property
    Friend ReadOnly Property PrimeP() As BigNumber
        Get
            Return Me.mPrimeP
        End Get
    End Property
    Friend ReadOnly Property PrimeQ() As BigNumber
        Get
            Return Me.mPrimeQ
        End Get
    End Property
    Friend ReadOnly Property DP() As BigNumber
        Get
            Return Me.mDP
        End Get
    End Property
    Friend ReadOnly Property DQ() As BigNumber
        Get
            Return Me.mDQ
        End Get
    End Property
    Friend ReadOnly Property QInverse() As BigNumber
        Get
            Return Me.mQInverse
        End Get
    End Property
    Private ReadOnly mPublicExponent, mPrimeP, mPrimeQ, mDP, mDQ, mQInverse As BigNumber
End Class 
End Namespace
