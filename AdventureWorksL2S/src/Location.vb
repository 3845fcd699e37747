' Maps one row of the Production.Location table to an entity that a LINQ to SQL DataContext can
' track and write back. Each scalar setter compares the new value with the stored one. Only when
' they differ does it raise PropertyChanging before the field changes and PropertyChanged after,
' and these events are how the change tracker learns the entity is dirty. Two EntitySet
' collections hold the child work-order routings and inventory rows. Their attach and detach
' callbacks point each child's Location back at this object, so both ends of the association stay
' in step as children are added or removed.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

'''<summary>Production.Location: Product inventory and manufacturing locations.
'''Indexes:
'''PK_Location_LocationID (LocationID); 
'''AK_Location_Name (Name)</summary>
<Table(Name:="Production.Location"), Description("Production.Location: Product inventory and manufacturing locations." & vbCrLf & _
"Indexes:" & vbCrLf & _
"PK_Location_LocationID (LocationID); " & vbCrLf & _
"AK_Location_Name (Name)")> _
Public Class Location
    Implements INotifyPropertyChanging, INotifyPropertyChanged
    
    ''' <summary>
    ''' One shared instance serves every PropertyChanging event, so listeners get an empty property
    ''' name and learn only that something on this entity is about to change, not which member.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    ''' <summary>
    ''' The database fills this identity column on insert. AutoSync.OnInsert makes LINQ to SQL copy
    ''' the new value back here after the insert, so a new Location that was never assigned an Id
    ''' holds 0 until then.
    ''' </summary>
    Private _Id As Int16
    
    Private _Name As String
    
    Private _CostRate As Decimal
    
    Private _Availability As Decimal
    
    Private _ModifiedDate As Date
    
    Private _WorkOrderRoutings As EntitySet(Of WorkOrderRouting)
    
    Private _ProductInventories As EntitySet(Of ProductInventory)
    
    Public Sub New()
        MyBase.New
        ' The callbacks are wired in the constructor so that every Add or Remove on either
        ' collection runs the matching attach or detach method, which updates the child's Location
        ' reference.
        Me._WorkOrderRoutings = New EntitySet(Of WorkOrderRouting)(AddressOf Me.attach_WorkOrderRoutings, AddressOf Me.detach_WorkOrderRoutings)
        Me._ProductInventories = New EntitySet(Of ProductInventory)(AddressOf Me.attach_ProductInventories, AddressOf Me.detach_ProductInventories)
    End Sub
    
    '''<summary>Production.Location.LocationID: Primary key for Location records.
    '''PK_Location_LocationID (LocationID)</summary>
    <Column(Name:="LocationID", Storage:="_Id", AutoSync:=AutoSync.OnInsert, DbType:="smallint NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true), _
     Description("Production.Location.LocationID: Primary key for Location records." & vbCrLf & _
"PK_Location_LocationID (LocationID)")> _
    Public Property Id() As Int16
        Get
            Return Me._Id
        End Get
        Set
            ' Equal values fall through with no events. For example, setting Id to 5 when it is
            ' already 5 raises nothing, so the entity is not marked as changed.
            If ((Me._Id = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Id = value
                Me.SendPropertyChanged("Id")
            End If
        End Set
    End Property
    
    '''<summary>Production.Location.Name: Location description.
    '''AK_Location_Name (Name)</summary>
    <Column(Storage:="_Name", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false), _
     Description("Production.Location.Name: Location description." & vbCrLf & _
"AK_Location_Name (Name)")> _
    Public Property Name() As String
        Get
            Return Me._Name
        End Get
        Set
            ' String.Equals treats two Nothing values as equal and compares ordinally, so changing
            ' only letter case ("Bin" to "bin") counts as a change and raises both events.
            If (String.Equals(Me._Name, value) = false) Then
                Me.SendPropertyChanging
                Me._Name = value
                Me.SendPropertyChanged("Name")
            End If
        End Set
    End Property
    
    '''<summary>Production.Location.CostRate: Standard hourly cost of the manufacturing location.</summary>
    <Column(Storage:="_CostRate", DbType:="smallmoney NOT NULL"), _
     Description("Production.Location.CostRate: Standard hourly cost of the manufacturing location.")> _
    Public Property CostRate() As Decimal
        Get
            Return Me._CostRate
        End Get
        Set
            If ((Me._CostRate = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._CostRate = value
                Me.SendPropertyChanged("CostRate")
            End If
        End Set
    End Property
    
    '''<summary>Production.Location.Availability: Work capacity (in hours) of the manufacturing location.</summary>
    <Column(Storage:="_Availability", DbType:="decimal(8,2) NOT NULL"), _
     Description("Production.Location.Availability: Work capacity (in hours) of the manufacturing location.")> _
    Public Property Availability() As Decimal
        Get
            Return Me._Availability
        End Get
        Set
            If ((Me._Availability = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Availability = value
                Me.SendPropertyChanged("Availability")
            End If
        End Set
    End Property
    
    '''<summary>Production.Location.ModifiedDate: Date and time the record was last updated.</summary>
    <Column(Storage:="_ModifiedDate", AutoSync:=AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true), _
     Description("Production.Location.ModifiedDate: Date and time the record was last updated.")> _
    Public Property ModifiedDate() As Date
        Get
            Return Me._ModifiedDate
        End Get
        Set
            ' The column is IsDbGenerated with AutoSync.Always, so LINQ to SQL refreshes this
            ' field from the database after each insert and update, and a value set here may be
            ' replaced by what the database returns.
            If ((Me._ModifiedDate = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ModifiedDate = value
                Me.SendPropertyChanged("ModifiedDate")
            End If
        End Set
    End Property
    
    <Association(Name:="Location_WorkOrderRouting", Storage:="_WorkOrderRoutings", ThisKey:="Id", OtherKey:="LocationID")>  _
    Public Property WorkOrderRoutings() As EntitySet(Of WorkOrderRouting)
        Get
            Return Me._WorkOrderRoutings
        End Get
        Set
            ' Assign replaces the items inside the existing EntitySet instead of swapping the
            ' collection object, so the field keeps its callbacks for each item moved in or out.
            Me._WorkOrderRoutings.Assign(value)
        End Set
    End Property
    
    <Association(Name:="Location_ProductInventory", Storage:="_ProductInventories", ThisKey:="Id", OtherKey:="LocationID")>  _
    Public Property ProductInventories() As EntitySet(Of ProductInventory)
        Get
            Return Me._ProductInventories
        End Get
        Set
            Me._ProductInventories.Assign(value)
        End Set
    End Property
    
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    
    Protected Overridable Sub SendPropertyChanging()
        ' PropertyChangingEvent is the delegate field VB declares behind the event. It is Nothing
        ' while no handler is attached, and in that case the raise is skipped.
        If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
                    = true) Then
            ' A new args object is built on each call, so handlers receive the exact name passed
            ' in, such as "CostRate".
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    
    Private Sub attach_WorkOrderRoutings(ByVal entity As WorkOrderRouting)
        ' The EntitySet calls this when a routing is added. PropertyChanging is raised first so
        ' this Location is recorded as modified before the child's Location is pointed back here.
        Me.SendPropertyChanging
        entity.Location = Me
    End Sub
    
    Private Sub detach_WorkOrderRoutings(ByVal entity As WorkOrderRouting)
        Me.SendPropertyChanging
        ' Clearing the child's reference on removal keeps it from still claiming this Location
        ' after it leaves the collection.
        entity.Location = Nothing
    End Sub
    
    ''' <summary>
    ''' Inventory rows follow the same pairing as routings: an added row gets this Location, and a
    ''' removed row gets Nothing.
    ''' </summary>
    Private Sub attach_ProductInventories(ByVal entity As ProductInventory)
        Me.SendPropertyChanging
        entity.Location = Me
    End Sub
    
    Private Sub detach_ProductInventories(ByVal entity As ProductInventory)
        Me.SendPropertyChanging
        entity.Location = Nothing
    End Sub
End Class
