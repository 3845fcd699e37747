Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Production.ProductModel")>  _
<Global.System.ComponentModel.Description("Production.ProductModel: Product model classification."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Indexes:"& _ 
    ""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_ProductModel_ProductModelID (ProductModelID); "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"AK_ProductModel_Name (Name); "&Global.Microsoft.VisualBasic.ChrW(13)& _ 
    Global.Microsoft.VisualBasic.ChrW(10)&"AK_ProductModel_rowguid (rowguid); "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PXML_Product"& _ 
    "Model_CatalogDescription (CatalogDescription); "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PXML_ProductModel_Instructions (Instructions)")>  _
Public Class ProductModel
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    Private _Id As Integer
    
    Private _Name As String
    
    Private _CatalogDescription As System.Xml.Linq.XElement
    
    Private _Instructions As System.Xml.Linq.XElement
    
    Private _Rowguid As System.Guid
    
    Private _ModifiedDate As Date
    
    Private _Products As EntitySet(Of Product)
    
    Private _ProductModelIllustrations As EntitySet(Of ProductModelIllustration)
    
    Private _ProductModelProductDescriptionCultures As EntitySet(Of ProductModelProductDescriptionCulture)
    
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Public Sub New()
        MyBase.New
        Me._Products = New EntitySet(Of Product)(AddressOf Me.attach_Products, AddressOf Me.detach_Products)
        Me._ProductModelIllustrations = New EntitySet(Of ProductModelIllustration)(AddressOf Me.attach_ProductModelIllustrations, AddressOf Me.detach_ProductModelIllustrations)
        Me._ProductModelProductDescriptionCultures = New EntitySet(Of ProductModelProductDescriptionCulture)(AddressOf Me.attach_ProductModelProductDescriptionCultures, AddressOf Me.detach_ProductModelProductDescriptionCultures)
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="ProductModelID", Storage:="_Id", AutoSync:=AutoSync.OnInsert, DbType:="int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
    <Global.System.ComponentModel.Description("Production.ProductModel.ProductModelID: Primary key for ProductModel records."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_ProductModel_ProductModelID"& _ 
        " (ProductModelID)")>  _
    Public Property Id() As Integer
        Get
            Return Me._Id
        End Get
        Set
            If ((Me._Id = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Id = value
                Me.SendPropertyChanged("Id")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false)>  _
    <Global.System.ComponentModel.Description("Production.ProductModel.Name: Product model description."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"AK_ProductModel_Name (Name)")>  _
    Public Property Name() As String
        Get
            Return Me._Name
        End Get
        Set
            If (String.Equals(Me._Name, value) = false) Then
                Me.SendPropertyChanging
                Me._Name = value
                Me.SendPropertyChanged("Name")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CatalogDescription", DbType:="xml", UpdateCheck:=UpdateCheck.Never)>  _
    <Global.System.ComponentModel.Description("Production.ProductModel.CatalogDescription: Detailed product catalog information in xml"& _ 
        " format."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PXML_ProductModel_CatalogDescription (CatalogDescription)")>  _
    Public Property CatalogDescription() As System.Xml.Linq.XElement
        Get
            Return Me._CatalogDescription
        End Get
        Set
            If (Object.Equals(Me._CatalogDescription, value) = false) Then
                Me.SendPropertyChanging
                Me._CatalogDescription = value
                Me.SendPropertyChanged("CatalogDescription")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Instructions", DbType:="xml", UpdateCheck:=UpdateCheck.Never)>  _
    <Global.System.ComponentModel.Description("Production.ProductModel.Instructions: Manufacturing instructions in xml format."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PXML_ProductModel_Inst"& _ 
        "ructions (Instructions)")>  _
    Public Property Instructions() As System.Xml.Linq.XElement
        Get
            Return Me._Instructions
        End Get
        Set
            If (Object.Equals(Me._Instructions, value) = false) Then
                Me.SendPropertyChanging
                Me._Instructions = value
                Me.SendPropertyChanged("Instructions")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="rowguid", Storage:="_Rowguid", AutoSync:=AutoSync.Always, DbType:="uniqueidentifier NOT NULL", IsDbGenerated:=true)>  _
    <Global.System.ComponentModel.Description("Production.ProductModel.rowguid: ROWGUIDCOL number uniquely identifying the record. Used t"& _ 
        "o support a merge replication sample."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"AK_ProductModel_rowguid (rowguid)")>  _
    Public Property Rowguid() As System.Guid
        Get
            Return Me._Rowguid
        End Get
        Set
            If ((Me._Rowguid = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Rowguid = value
                Me.SendPropertyChanged("Rowguid")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true)>  _
    <Global.System.ComponentModel.Description("Production.ProductModel.ModifiedDate: Date and time the record was last updated.")>  _
    Public Property ModifiedDate() As Date
        Get
            Return Me._ModifiedDate
        End Get
        Set
            If ((Me._ModifiedDate = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ModifiedDate = value
                Me.SendPropertyChanged("ModifiedDate")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ProductModel_Product", Storage:="_Products", ThisKey:="Id", OtherKey:="ModelID")>  _
    Public Property Products() As EntitySet(Of Product)
        Get
            Return Me._Products
        End Get
        Set
            Me._Products.Assign(value)
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ProductModel_ProductModelIllustration", Storage:="_ProductModelIllustrations", ThisKey:="Id", OtherKey:="ProductModelID")>  _
    Public Property ProductModelIllustrations() As EntitySet(Of ProductModelIllustration)
        Get
            Return Me._ProductModelIllustrations
        End Get
        Set
            Me._ProductModelIllustrations.Assign(value)
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ProductModel_ProductModelProductDescriptionCulture", Storage:="_ProductModelProductDescriptionCultures", ThisKey:="Id", OtherKey:="ProductModelID")>  _
    Public Property ProductModelProductDescriptionCultures() As EntitySet(Of ProductModelProductDescriptionCulture)
        Get
            Return Me._ProductModelProductDescriptionCultures
        End Get
        Set
            Me._ProductModelProductDescriptionCultures.Assign(value)
        End Set
    End Property
    
    Protected Overridable Sub SendPropertyChanging()
        If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    
    Private Sub attach_Products(ByVal entity As Product)
        Me.SendPropertyChanging
        entity.ProductModel = Me
    End Sub
    
    Private Sub detach_Products(ByVal entity As Product)
        Me.SendPropertyChanging
        entity.ProductModel = Nothing
    End Sub
    
    Private Sub attach_ProductModelIllustrations(ByVal entity As ProductModelIllustration)
        Me.SendPropertyChanging
        entity.ProductModel = Me
    End Sub
    
    Private Sub detach_ProductModelIllustrations(ByVal entity As ProductModelIllustration)
        Me.SendPropertyChanging
        entity.ProductModel = Nothing
    End Sub
    
    Private Sub attach_ProductModelProductDescriptionCultures(ByVal entity As ProductModelProductDescriptionCulture)
        Me.SendPropertyChanging
        entity.ProductModel = Me
    End Sub
    
    Private Sub detach_ProductModelProductDescriptionCultures(ByVal entity As ProductModelProductDescriptionCulture)
        Me.SendPropertyChanging
        entity.ProductModel = Nothing
    End Sub
    
End Class
