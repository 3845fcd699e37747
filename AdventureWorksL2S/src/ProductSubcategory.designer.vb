Option Strict On
Option Explicit On

Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Production.ProductSubcategory"),  _
 Description("Production.ProductSubcategory: Product subcategories. See ProductCategory table." & _ 
        vbCrLf & "Indexes:" & _ 
        vbCrLf & "PK_ProductSubcategory_ProductSubcategoryID (ProductSubcategoryID); " & _ 
        vbCrLf & "AK_ProductSubcategory_Name (Name); " & _ 
        vbCrLf & "AK_ProductSubcategory_rowguid (rowguid)")>  _
Public Class ProductSubcategory
    Implements INotifyPropertyChanging, INotifyPropertyChanged
    
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    Private _Id As Integer

    Private _ProductCategoryID As Integer

    Private _Name As String

    Private _Rowguid As System.Guid

    Private _ModifiedDate As Date

    Private _Products As EntitySet(Of Product)

    Private _ProductCategory As EntityRef(Of ProductCategory)
    
    Public Sub New()
        MyBase.New
        Me._Products = New EntitySet(Of Product)(AddressOf Me.attach_Products, AddressOf Me.detach_Products)
        Me._ProductCategory = New EntityRef(Of ProductCategory)
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="ProductSubcategoryID", Storage:="_Id", AutoSync:=AutoSync.OnInsert, DbType:="int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true),  _
     Description("Production.ProductSubcategory.ProductSubcategoryID: Primary key for ProductSubcategory records." & _ 
            vbCrLf & "PK_ProductSubcategory_ProductSubcategoryID (ProductSubcategoryID)")>  _
    Public Property Id() As Integer
        Get
            Return Me._Id
        End Get
        Set
            If (Me._Id <> value) Then
                Me.SendPropertyChanging
                Me._Id = value
                Me.SendPropertyChanged("Id")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ProductCategoryID", DbType:="int NOT NULL"),  _
     Description("Production.ProductSubcategory.ProductCategoryID: Product category identification number. Foreign key to ProductCategory.ProductCategoryID.")>  _
    Public Property ProductCategoryID() As Integer
        Get
            Return Me._ProductCategoryID
        End Get
        Set
            If ((Me._ProductCategoryID = value)  _
                        = false) Then
                If Me._ProductCategory.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._ProductCategoryID = value
                Me.SendPropertyChanged("ProductCategoryID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false),  _
     Description("Production.ProductSubcategory.Name: Subcategory description." & _ 
            vbCrLf & "AK_ProductSubcategory_Name (Name)")>  _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="rowguid", Storage:="_Rowguid", AutoSync:=AutoSync.Always, DbType:="uniqueidentifier NOT NULL", IsDbGenerated:=true),  _
     Description("Production.ProductSubcategory.rowguid: ROWGUIDCOL number uniquely identifying th" & _ 
            "e record. Used to support a merge replication sample." & _ 
            vbCrLf & "AK_ProductSubcategory_rowguid (rowguid)")>  _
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
     Description("Production.ProductSubcategory.ModifiedDate: Date and time the record was last u" & _ 
            "pdated.")>  _
    Public Property ModifiedDate() As Date
        Get
            Return Me._ModifiedDate
        End Get
        Set
            If (Date.Compare(Me._ModifiedDate, value) <> 0) Then
                Me.SendPropertyChanging
                Me._ModifiedDate = value
                Me.SendPropertyChanged("ModifiedDate")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ProductSubcategory_Product", Storage:="_Products", ThisKey:="Id", OtherKey:="SubcategoryID")>  _
    Public Property Products() As EntitySet(Of Product)
        Get
            Return Me._Products
        End Get
        Set
            Me._Products.Assign(value)
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ProductCategory_ProductSubcategory", Storage:="_ProductCategory", ThisKey:="ProductCategoryID", OtherKey:="Id", IsForeignKey:=true)>  _
    Public Property ProductCategory() As ProductCategory
        Get
            Return Me._ProductCategory.Entity
        End Get
        Set
            Dim previousValue As ProductCategory = Me._ProductCategory.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._ProductCategory.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If (Not (previousValue) Is Nothing) Then
                    Me._ProductCategory.Entity = Nothing
                    previousValue.ProductSubcategories.Remove(Me)
                End If
                Me._ProductCategory.Entity = value
                If (Not (value) Is Nothing) Then
                    value.ProductSubcategories.Add(Me)
                    Me._ProductCategoryID = value.Id
                Else
                    Me._ProductCategoryID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("ProductCategory")
            End If
        End Set
    End Property
    
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    
    Protected Overridable Sub SendPropertyChanging()
        If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanging(Me,emptyChangingEventArgs)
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
        entity.ProductSubcategory = Me
    End Sub
    
    Private Sub detach_Products(ByVal entity As Product)
        Me.SendPropertyChanging
        entity.ProductSubcategory = Nothing
    End Sub
End Class
