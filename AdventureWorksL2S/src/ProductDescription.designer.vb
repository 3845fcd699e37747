Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Production.ProductDescription"),  _
 System.ComponentModel.Description("Production.ProductDescription: Product descriptions in several languages."&Chr(13)&Chr(10)&"Indexes:"&Chr(13)&Chr(10)&"PK_ProductDescription_ProductDescriptionID (ProductDe"& _ 
    "scriptionID); "&Chr(13)&Chr(10)&"AK_ProductDescription_rowguid (rowguid)")>  _
Public Class ProductDescription
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    Private _Id As Integer
    
    Private _Description As String
    
    Private _Rowguid As System.Guid
    
    Private _ModifiedDate As Date
    
    Private _ProductModelProductDescriptionCultures As EntitySet(Of ProductModelProductDescriptionCulture)
    
    <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Design", "CA1033:InterfaceMethodsShouldBeCallableByChildTypes")>  _
    Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Design", "CA1033:InterfaceMethodsShouldBeCallableByChildTypes")>  _
    Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Public Sub New()
        MyBase.New
        Me._ProductModelProductDescriptionCultures = New EntitySet(Of ProductModelProductDescriptionCulture)(AddressOf Me.attach_ProductModelProductDescriptionCultures, AddressOf Me.detach_ProductModelProductDescriptionCultures)
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="ProductDescriptionID", Storage:="_Id", AutoSync:=AutoSync.OnInsert, DbType:="int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true),  _
     System.ComponentModel.Description("Production.ProductDescription.ProductDescriptionID: Primary key for ProductDescripti"& _ 
        "on records."&Chr(13)&Chr(10)&"PK_ProductDescription_ProductDescriptionID (ProductDescriptionID)")>  _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Description", DbType:="nvarchar(400) NOT NULL", CanBeNull:=false),  _
     System.ComponentModel.Description("Production.ProductDescription.Description: Description of the product.")>  _
    Public Property Description() As String
        Get
            Return Me._Description
        End Get
        Set
            If (String.Equals(Me._Description, value) = false) Then
                Me.SendPropertyChanging
                Me._Description = value
                Me.SendPropertyChanged("Description")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="rowguid", Storage:="_Rowguid", AutoSync:=AutoSync.Always, DbType:="uniqueidentifier NOT NULL", IsDbGenerated:=true),  _
     System.ComponentModel.Description("Production.ProductDescription.rowguid: ROWGUIDCOL number uniquely identifying the re"& _ 
        "cord. Used to support a merge replication sample."&Chr(13)&Chr(10)&"AK_ProductD"& _ 
        "escription_rowguid (rowguid)")>  _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true),  _
     System.ComponentModel.Description("Production.ProductDescription.ModifiedDate: Date and time the record was last update"& _ 
        "d.")>  _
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
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ProductDescription_ProductModelProductDescriptionCulture", Storage:="_ProductModelProductDescriptionCultures", ThisKey:="Id", OtherKey:="ProductDescriptionID")>  _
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
    
    Private Sub attach_ProductModelProductDescriptionCultures(ByVal entity As ProductModelProductDescriptionCulture)
        Me.SendPropertyChanging
        entity.ProductDescription = Me
    End Sub
    
    Private Sub detach_ProductModelProductDescriptionCultures(ByVal entity As ProductModelProductDescriptionCulture)
        Me.SendPropertyChanging
        entity.ProductDescription = Nothing
    End Sub
End Class
