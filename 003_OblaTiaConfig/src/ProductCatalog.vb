''' <summary>
''' Classes Specific to products and catalogs
''' </summary>
Public Class ProductCatalog
    Implements ICloneable

#Region " Properties "
    Private m_ProductStatus As String
    Private m_ProductName As String

    ''' <summary> 
    ''' Summary of Setm_ProductStatus.
    ''' </summary>
    Public Property Setm_ProductStatus() As String
        Get
            Return Me.m_ProductStatus
        End Get
        Set(ByVal Value As String)
            Me.m_ProductStatus = Value
        End Set
    End Property

    Public Property Setm_ProductName() As String
        Get
            Return Me.m_ProductName
        End Get
        Set(ByVal Value As String)
            Me.m_ProductName = Value
        End Set
    End Property

#End Region
    Public Sub New(ByVal pName As String, ByVal pCat As String)
        Me.Setm_ProductName = pName
        Me.Setm_ProductStatus = pCat
    End Sub

    Private Function Clone1() As Object Implements System.ICloneable.Clone
        Return Clone()
    End Function

    Public Overridable Shadows Function Clone() As ProductCatalog
        Dim mb_myClone As ProductCatalog = TryCast(Me.MemberwiseClone(), ProductCatalog)
        Return mb_myClone
    End Function
End Class
