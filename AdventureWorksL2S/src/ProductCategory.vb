' Maps one row of the Production.ProductCategory table to an object that LINQ to SQL can track,
' with its columns as change-notifying properties and its subcategories as a tracked collection.
' Each setter compares the old and new values and acts only on a real change. It raises
' PropertyChanging with an empty name before writing the field, and PropertyChanged with the
' property name after. The constructor wires the subcategory collection to attach and detach
' callbacks, so adding or removing a child also sets or clears that child's reference to this
' category.
Option Strict On
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions
Imports System.ComponentModel


'''<summary>
'''Production.ProductCategory: High-level product categorization.
'Indexes:
'PK_ProductCategory_ProductCategoryID (ProductCategoryID); 
'AK_ProductCategory_Name (Name); 
'AK_ProductCategory_rowguid (rowguid)
'''</summary>
<Table(Name:="Production.ProductCategory"),
 Description("Production.ProductCategory: High-level product categorization." & vbCrLf & "Indexes:" & vbCrLf & "PK_ProductCategory_ProductCategoryID (ProductCategoryID); " & vbCrLf & "AK_ProductCategory_Name (Name); " & vbCrLf & "AK_ProductCategory_rowguid (rowguid)")>  _
Public Class ProductCategory
    Implements INotifyPropertyChanging, INotifyPropertyChanged
    
    ''' <summary>
    ''' Backing field for Id. The Column attribute names it as Storage, so LINQ to SQL reads and
    ''' writes this field directly when materializing or syncing rows, without running the setter or
    ''' raising events.
    ''' </summary>
    Private _Id As Integer
    
    Private _Name As String
    
    Private _Rowguid As System.Guid
    
    Private _ModifiedDate As Date
    
    Private _ProductSubcategories As EntitySet(Of ProductSubcategory)
    
#Region "Primitive Properties"
    
    '''<summary>
    '''Production.ProductCategory.ProductCategoryID: Primary key for ProductCategory records.
    'PK_ProductCategory_ProductCategoryID (ProductCategoryID)
    '''</summary>
    <Column(Name:="ProductCategoryID", Storage:="_Id", AutoSync:=AutoSync.OnInsert, DbType:="int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true),
     Description("Production.ProductCategory.ProductCategoryID: Primary key for ProductCategory records." & vbCrLf & "PK_ProductCategory_ProductCategoryID (ProductCategoryID)")>  _
    Public Property Id() As Integer
        Get
            Return Me._Id
        End Get
        Set
            ' The equality test guards the events, so assigning 4 over 4 raises nothing. The
            ' column is a database identity with AutoSync.OnInsert, so after an insert the
            ' generated number is copied back into _Id.
            If (Me._Id = value) = false Then
                Me.SendPropertyChanging
                Me._Id = value
                Me.SendPropertyChanged("Id")
            End If
        End Set
    End Property
    
    '''<summary>
    '''Production.ProductCategory.Name: Category description.
    'AK_ProductCategory_Name (Name)
    '''</summary>
    <Column(Storage:="_Name", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false),
     Description("Production.ProductCategory.Name: Category description." & vbCrLf & "AK_ProductCategory_Name (Name)")>  _
    Public Property Name() As String
        Get
            Return Me._Name
        End Get
        Set
            ' The shared String.Equals is ordinal and case-sensitive, so renaming "Bikes" to
            ' "bikes" counts as a change, while Nothing over Nothing does not. The mapping
            ' declares the column non-nullable, but this setter does not check for Nothing.
            If (String.Equals(Me._Name, value) = false) Then
                Me.SendPropertyChanging
                Me._Name = value
                Me.SendPropertyChanged("Name")
            End If
        End Set
    End Property
    
    '''<summary>
    '''Production.ProductCategory.rowguid: ROWGUIDCOL number uniquely identifying the record. Used to support a merge replication sample.
    'AK_ProductCategory_rowguid (rowguid)
    '''</summary>
    <Column(Name:="rowguid", Storage:="_Rowguid", AutoSync:=AutoSync.Always, DbType:="uniqueidentifier NOT NULL", IsDbGenerated:=true),
     Description("Production.ProductCategory.rowguid: ROWGUIDCOL number uniquely identifying the record. Used to support a merge replication sample." & vbCrLf & "AK_ProductCategory_rowguid (rowguid)")>  _
    Public Property Rowguid() As System.Guid
        Get
            Return Me._Rowguid
        End Get
        Set
            ' The rowguid is database-generated with AutoSync.Always, so after each insert or
            ' update the stored value replaces whatever was assigned here.
            If (Me._Rowguid = value) = false Then
                Me.SendPropertyChanging
                Me._Rowguid = value
                Me.SendPropertyChanged("Rowguid")
            End If
        End Set
    End Property
    
    '''<summary>
    '''Production.ProductCategory.ModifiedDate: Date and time the record was last updated.
    '''</summary>
    <Column(Storage:="_ModifiedDate", AutoSync:=AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true),
     Description("Production.ProductCategory.ModifiedDate: Date and time the record was last updated.")>  _
    Public Property ModifiedDate() As Date
        Get
            Return Me._ModifiedDate
        End Get
        Set
            ' DateTime.Compare looks only at ticks, so two dates with equal ticks but different
            ' Kind count as equal and raise no events. AutoSync.Always refreshes this value from
            ' the database after every insert or update.
            If (DateTime.Compare(Me._ModifiedDate, value) = 0) = false Then
                Me.SendPropertyChanging
                Me._ModifiedDate = value
                Me.SendPropertyChanged("ModifiedDate")
            End If
        End Set
    End Property
#End Region
    
#Region "Parent Properties"
#End Region
    
#Region "Children Properties"
    
    ''' <summary>
    ''' Joins this category's Id to ProductSubcategory.ProductCategoryID. The set is filled from
    ''' child rows whose key matches.
    ''' </summary>
    <Association(Name:="ProductCategory_ProductSubcategory", Storage:="_ProductSubcategories", ThisKey:="Id", OtherKey:="ProductCategoryID")>  _
    Public Property ProductSubcategories() As EntitySet(Of ProductSubcategory)
        Get
            Return Me._ProductSubcategories
        End Get
        Set
            ' Assign replaces the contents of the existing set rather than the set itself. The
            ' attach and detach callbacks from the constructor therefore still run for each child
            ' added or removed.
            Me._ProductSubcategories.Assign(value)
        End Set
    End Property
#End Region
    
#Region "Foreign Keys"
#End Region
    
#Region "Constructor"
    Public Sub New()
        MyBase.New
        ' Created once per instance, so the field is not Nothing after construction. The two
        ' callbacks run whenever an entity enters or leaves the set.
        Me._ProductSubcategories = New EntitySet(Of ProductSubcategory)(AddressOf Me.attach_ProductSubcategories, AddressOf Me.detach_ProductSubcategories)
    End Sub
#End Region
    
    ''' <summary>
    ''' One shared args object serves every PropertyChanging call, because the event names no
    ''' property and carries nothing per call.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    
    Protected Overridable Sub SendPropertyChanging()
        ' Raises nothing when no handler has subscribed.
        If ((Me.PropertyChangingEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Me.PropertyChangedEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    
    ''' <summary>
    ''' Reports this category as changing before the child is pointed at it, so a listener can see
    ''' the category itself is affected by the new link.
    ''' </summary>
    Private Sub attach_ProductSubcategories(ByVal entity As ProductSubcategory)
        Me.SendPropertyChanging
        entity.ProductCategory = Me
    End Sub
    
    ''' <summary>
    ''' Clears the child's back-reference when it leaves the set, so the child no longer names this
    ''' category.
    ''' </summary>
    Private Sub detach_ProductSubcategories(ByVal entity As ProductSubcategory)
        Me.SendPropertyChanging
        entity.ProductCategory = Nothing
    End Sub
End Class
