''' <summary>
''' Options specific to products
''' </summary>
Public Class Product
    Implements ICloneable
#Region " Members "
    Private m_ProductName As String
    Private m_ProductDesc As String
    Private m_ProductCat As String = "Master"
    Private m_ProductCatalog As New ProductCatalog("Master", "default")
#End Region

#Region " Properties "
    Public Property ProductDesc() As String
        Get
            Return Me.m_ProductDesc
        End Get
        Set(ByVal Value As String)
            Me.m_ProductDesc = Value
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

    Public Property Catalog() As ProductCatalog
        Get
            Return Me.m_ProductCatalog
        End Get
        Set(ByVal Value As ProductCatalog)
            Me.m_ProductCatalog = Value
        End Set
    End Property

#End Region

#Region " Constructor "
    Public Sub New()
        Me.ProductDesc = "Default Description"
        Me.ProductName = m_ProductCat
    End Sub
#End Region

#Region " Methods "
    Private Function Clone1() As Object Implements System.ICloneable.Clone
        Return Clone()
    End Function

    Public Overridable Shadows Function Clone() As Product
        Return TryCast(Me.MemberwiseClone(), Product)
    End Function
#End Region

End Class
