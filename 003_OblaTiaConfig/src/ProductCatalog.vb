''' <summary>
''' Classes Specific to products and catalogs
''' </summary>
Public Class ProductCatalog
    Implements ICloneable

#Region " Properties "
    Private m_ProductStatus As String
    Private m_ProductName As String

    ''' <summary> 
    ''' The product's status in the catalog.
    ''' </summary>
    Public Property ProductStatus() As String
        Get
            Return Me.m_ProductStatus
        End Get
        Set(ByVal Value As String)
            Me.m_ProductStatus = Value
        End Set
    End Property

    Public Property ProductName() As String
        Get
            Return Me.m_ProductName
        End Get
        Set(ByVal Value As String)
            Me.m_ProductName = Value
        End Set
    End Property

#End Region
    Public Sub New(ByVal pName As String, ByVal pStatus As String)
        Me.ProductName = pName
        Me.ProductStatus = pStatus
    End Sub

    Private Function Clone1() As Object Implements System.ICloneable.Clone
        Return Clone()
    End Function

    Public Overridable Shadows Function Clone() As ProductCatalog
        Return TryCast(Me.MemberwiseClone(), ProductCatalog)
    End Function
End Class
