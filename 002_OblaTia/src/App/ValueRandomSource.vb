Imports System.Security.Cryptography

Namespace App
''' <summary>
''' Extends RandomSource by passing it the provider and count. It adds a BigNumber value and a bit
''' length, both fixed at construction and exposed only read-only.
''' </summary>
Friend Class ValueRandomSource
    Inherits RandomSource
    Friend Sub New(ByVal value As BigNumber, ByVal provider As RNGCryptoServiceProvider, ByVal count As Integer, ByVal bitLength As Integer)
        MyBase.New(provider, count)
        Me.mValue = value
        Me.mBitLength = bitLength
    End Sub
    Friend ReadOnly Property Value() As BigNumber
        Get
            Return Me.mValue
        End Get
    End Property
    Friend ReadOnly Property BitLength() As Integer
        Get
            Return Me.mBitLength
        End Get
    End Property

    Private ReadOnly mValue As BigNumber
    Private ReadOnly mBitLength As Integer
End Class 
End Namespace
