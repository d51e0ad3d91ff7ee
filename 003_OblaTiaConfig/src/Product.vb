''' <summary>
''' Options specific to products
''' </summary>
Public Class Product
    Implements ICloneable
#Region " Members "
    Private m_ProductName As String
    Private m_ProductDesc As String
    Private m_ProductCat As String = "Master"
    Private m_ProductStatus As New ProductCatalog("Master", "default")
#End Region

#Region " Properties "
    Public Property Setm_ProductDesc() As String
        Get
            Return Me.m_ProductDesc
        End Get
        Set(ByVal Value As String)
            Me.m_ProductDesc = Value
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

    Public Property Setm_ProductCatalog() As ProductCatalog
        Get
            Return Me.m_ProductStatus
        End Get
        Set(ByVal Value As ProductCatalog)
            Me.m_ProductStatus = Value
        End Set
    End Property

#End Region

#Region " Constructor "
    Public Sub New()
        Me.Setm_ProductDesc = "Default Description"
        Me.Setm_ProductName = m_ProductCat
    End Sub
#End Region

#Region " Methods "
    Private Function Clone1() As Object Implements System.ICloneable.Clone
        Return Clone()
    End Function

    Public Overridable Shadows Function Clone() As Product
        Dim mb_myClone As Product = TryCast(Me.MemberwiseClone(), Product)
        mb_myClone.Setm_ProductName = Me.Setm_ProductName
        mb_myClone.Setm_ProductDesc = Me.Setm_ProductDesc
        mb_myClone.Setm_ProductCatalog = Me.Setm_ProductCatalog
        Return mb_myClone
    End Function
#End Region

End Class
