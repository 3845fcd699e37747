' Represents one Sales.SalesTerritoryHistory row, a sales person's period in a territory, keyed by
' SalesPersonID, TerritoryID and StartDate. It also holds references to the SalesPerson and
' SalesTerritory parents. The scalar setters raise PropertyChanging before and PropertyChanged
' after writing, and only when the value differs. Each foreign key ID must agree with its
' EntityRef. The parent setters unlink this record from the old parent's SalesTerritoryHistories
' collection, link it into the new one and write the ID field directly. The ID setters refuse to
' change once a parent reference is loaded or assigned.
Option Strict On
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions
Imports System.ComponentModel


'''<summary>
'''Sales.SalesTerritoryHistory: Sales representative transfers to other sales territories.
'Indexes:
'PK_SalesTerritoryHistory_SalesPersonID_StartDate_TerritoryID (SalesPersonID, StartDate, TerritoryID); 
'AK_SalesTerritoryHistory_rowguid (rowguid)
'''</summary>
<Table(Name:="Sales.SalesTerritoryHistory"),
 Description("Sales.SalesTerritoryHistory: Sales representative transfers to other sales territories." & vbCrLf & "Indexes:" & vbCrLf & "PK_SalesTerritoryHistory_SalesPersonID_StartDate_TerritoryID (SalesPersonID, StartDate, TerritoryID); " & vbCrLf & "AK_SalesTerritoryHistory_rowguid (rowguid)")>  _
Public Class SalesTerritoryHistory
    Implements INotifyPropertyChanging, INotifyPropertyChanged
    
    ''' <summary>
    ''' One of the three primary key columns and the local key of the SalesPerson association. The
    ''' SalesPerson setter writes this field directly, skipping the property's guard.
    ''' </summary>
    Private _SalesPersonID As Integer
    
    Private _TerritoryID As Integer
    
    Private _StartDate As Date
    
    ''' <summary>
    ''' Nullable because the EndDate column allows NULL. Nothing here maps to a NULL column value.
    ''' </summary>
    Private _EndDate As Date?
    
    Private _Rowguid As System.Guid
    
    Private _ModifiedDate As Date
    
    ''' <summary>
    ''' Holds the referenced SalesPerson. The constructor sets the default value, which has no
    ''' entity and reports HasLoadedOrAssignedValue as False until the association is loaded or
    ''' assigned.
    ''' </summary>
    Private _SalesPerson As EntityRef(Of SalesPerson)
    
    Private _SalesTerritory As EntityRef(Of SalesTerritory)
    
#Region "Primitive Properties"
    
    '''<summary>
    '''Sales.SalesTerritoryHistory.SalesPersonID: Primary key for SalesTerritoryHistory records.
    'PK_SalesTerritoryHistory_SalesPersonID_StartDate_TerritoryID (SalesPersonID, StartDate, TerritoryID)
    '''</summary>
    <Column(Storage:="_SalesPersonID", DbType:="int NOT NULL", IsPrimaryKey:=true),
     Description("Sales.SalesTerritoryHistory.SalesPersonID: Primary key for SalesTerritoryHistory records." & vbCrLf & "PK_SalesTerritoryHistory_SalesPersonID_StartDate_TerritoryID (SalesPersonID, StartDate, TerritoryID)")>  _
    Public Property SalesPersonID() As Integer
        Get
            Return Me._SalesPersonID
        End Get
        Set
            If ((Me._SalesPersonID = value)  _
                        = false) Then
                ' Once the SalesPerson reference is loaded or assigned, the ID can only change
                ' through the SalesPerson property. With person 280 loaded, setting SalesPersonID
                ' to 280 passes the equality test and does nothing, but setting it to 281 throws
                ' ForeignKeyReferenceAlreadyHasValueException.
                If Me._SalesPerson.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._SalesPersonID = value
                Me.SendPropertyChanged("SalesPersonID")
            End If
        End Set
    End Property
    
    '''<summary>
    '''Sales.SalesTerritoryHistory.TerritoryID: Territory identification number. Foreign key to SalesTerritory.SalesTerritoryID.
    'PK_SalesTerritoryHistory_SalesPersonID_StartDate_TerritoryID (SalesPersonID, StartDate, TerritoryID)
    '''</summary>
    <Column(Storage:="_TerritoryID", DbType:="int NOT NULL", IsPrimaryKey:=true),
     Description("Sales.SalesTerritoryHistory.TerritoryID: Territory identification number. Foreign key to SalesTerritory.SalesTerritoryID." & vbCrLf & "PK_SalesTerritoryHistory_SalesPersonID_StartDate_TerritoryID (SalesPersonID, StartDate, TerritoryID)")>  _
    Public Property TerritoryID() As Integer
        Get
            Return Me._TerritoryID
        End Get
        Set
            If ((Me._TerritoryID = value)  _
                        = false) Then
                ' Applies the same rule against the SalesTerritory reference. Set a different
                ' territory through the SalesTerritory property instead.
                If Me._SalesTerritory.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._TerritoryID = value
                Me.SendPropertyChanged("TerritoryID")
            End If
        End Set
    End Property
    
    '''<summary>
    '''Sales.SalesTerritoryHistory.StartDate: Date the sales representive started work in the territory.
    'PK_SalesTerritoryHistory_SalesPersonID_StartDate_TerritoryID (SalesPersonID, StartDate, TerritoryID)
    '''</summary>
    <Column(Storage:="_StartDate", DbType:="datetime NOT NULL", IsPrimaryKey:=true),
     Description("Sales.SalesTerritoryHistory.StartDate: Date the sales representive started work in the territory." & vbCrLf & "PK_SalesTerritoryHistory_SalesPersonID_StartDate_TerritoryID (SalesPersonID, StartDate, TerritoryID)")>  _
    Public Property StartDate() As Date
        Get
            Return Me._StartDate
        End Get
        Set
            ' DateTime.Compare looks only at ticks, so a change of Kind alone raises no events.
            ' Unlike the two ID columns, this key column has no reference guard.
            If (DateTime.Compare(Me._StartDate, value) = 0) = false Then
                Me.SendPropertyChanging
                Me._StartDate = value
                Me.SendPropertyChanged("StartDate")
            End If
        End Set
    End Property
    
    '''<summary>
    '''Sales.SalesTerritoryHistory.EndDate: Date the sales representative left work in the territory.
    '''</summary>
    <Column(Storage:="_EndDate", DbType:="datetime"),
     Description("Sales.SalesTerritoryHistory.EndDate: Date the sales representative left work in the territory.")>  _
    Public Property EndDate() As Date?
        Get
            Return Me._EndDate
        End Get
        Set
            ' Nullable Equals treats two Nothing values as equal and Nothing against a date as
            ' different. Clearing an already empty EndDate therefore raises nothing.
            If Me._EndDate.Equals(value) = false Then
                Me.SendPropertyChanging
                Me._EndDate = value
                Me.SendPropertyChanged("EndDate")
            End If
        End Set
    End Property
    
    '''<summary>
    '''Sales.SalesTerritoryHistory.rowguid: ROWGUIDCOL number uniquely identifying the record. Used to support a merge replication sample.
    'AK_SalesTerritoryHistory_rowguid (rowguid)
    '''</summary>
    <Column(Name:="rowguid", Storage:="_Rowguid", AutoSync:=AutoSync.Always, DbType:="uniqueidentifier NOT NULL", IsDbGenerated:=true),
     Description("Sales.SalesTerritoryHistory.rowguid: ROWGUIDCOL number uniquely identifying the record. Used to support a merge replication sample." & vbCrLf & "AK_SalesTerritoryHistory_rowguid (rowguid)")>  _
    Public Property Rowguid() As System.Guid
        Get
            Return Me._Rowguid
        End Get
        Set
            ' Database-generated with AutoSync.Always, so the stored rowguid overwrites this value
            ' after each insert or update.
            If (Me._Rowguid = value) = false Then
                Me.SendPropertyChanging
                Me._Rowguid = value
                Me.SendPropertyChanged("Rowguid")
            End If
        End Set
    End Property
    
    '''<summary>
    '''Sales.SalesTerritoryHistory.ModifiedDate: Date and time the record was last updated.
    '''</summary>
    <Column(Storage:="_ModifiedDate", AutoSync:=AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true),
     Description("Sales.SalesTerritoryHistory.ModifiedDate: Date and time the record was last updated.")>  _
    Public Property ModifiedDate() As Date
        Get
            Return Me._ModifiedDate
        End Get
        Set
            ' ModifiedDate is also refreshed from the database after every insert or update, so a
            ' value written here does not persist past a save.
            If (DateTime.Compare(Me._ModifiedDate, value) = 0) = false Then
                Me.SendPropertyChanging
                Me._ModifiedDate = value
                Me.SendPropertyChanged("ModifiedDate")
            End If
        End Set
    End Property
#End Region
    
#Region "Parent Properties"
    
    ''' <summary>
    ''' IsForeignKey marks this record as the child side. Its SalesPersonID holds the parent's Id.
    ''' </summary>
    <Association(Name:="SalesPerson_SalesTerritoryHistory", Storage:="_SalesPerson", ThisKey:="SalesPersonID", OtherKey:="Id", IsForeignKey:=true)>  _
    Public Property SalesPerson() As SalesPerson
        Get
            Return Me._SalesPerson.Entity
        End Get
        Set
            Dim previousValue As SalesPerson = Me._SalesPerson.Entity
            ' The second condition lets the first assignment run even when it matches the empty
            ' reference. On a new record, setting SalesPerson to Nothing still marks the reference
            ' as assigned and resets SalesPersonID to 0.
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._SalesPerson.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                ' The reference is cleared before leaving the old parent's collection. If that
                ' removal calls back into this setter, the test above then sees Nothing over
                ' Nothing on an assigned reference and returns at once.
                If (Not (previousValue) Is Nothing) Then
                    Me._SalesPerson.Entity = Nothing
                    previousValue.SalesTerritoryHistories.Remove(Me)
                End If
                ' Stored before the Add call for the same reason. A callback from the new parent's
                ' collection finds this value already in place and does nothing.
                Me._SalesPerson.Entity = value
                If (Not (value) Is Nothing) Then
                    value.SalesTerritoryHistories.Add(Me)
                    ' Writes the field, not the SalesPersonID property, whose guard would throw
                    ' now that the reference is assigned. Assigning a person whose Id is 280
                    ' leaves SalesPersonID at 280.
                    Me._SalesPersonID = value.Id
                Else
                    ' CType(Nothing, Integer) is 0, so removing the parent sets SalesPersonID to 0
                    ' rather than keeping the old number.
                    Me._SalesPersonID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("SalesPerson")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Both keys are named TerritoryID, so this record's TerritoryID matches
    ''' SalesTerritory.TerritoryID.
    ''' </summary>
    <Association(Name:="SalesTerritory_SalesTerritoryHistory", Storage:="_SalesTerritory", ThisKey:="TerritoryID", OtherKey:="TerritoryID", IsForeignKey:=true)>  _
    Public Property SalesTerritory() As SalesTerritory
        Get
            Return Me._SalesTerritory.Entity
        End Get
        Set
            Dim previousValue As SalesTerritory = Me._SalesTerritory.Entity
            ' Follows the same order as SalesPerson. The reference is cleared before removal and
            ' stored before Add, so any callback from the collections stops at this test.
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._SalesTerritory.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If (Not (previousValue) Is Nothing) Then
                    Me._SalesTerritory.Entity = Nothing
                    previousValue.SalesTerritoryHistories.Remove(Me)
                End If
                Me._SalesTerritory.Entity = value
                If (Not (value) Is Nothing) Then
                    value.SalesTerritoryHistories.Add(Me)
                    ' Copied into the field directly, so the TerritoryID guard does not throw
                    ' here.
                    Me._TerritoryID = value.TerritoryID
                Else
                    ' A removed territory leaves TerritoryID at 0.
                    Me._TerritoryID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("SalesTerritory")
            End If
        End Set
    End Property
#End Region
    
#Region "Children Properties"
#End Region
    
#Region "Foreign Keys"
#End Region
    
#Region "Constructor"
    Public Sub New()
        MyBase.New
        ' Default EntityRef values hold no entity and report no loaded or assigned value. This
        ' leaves the ID setters free until a parent is set, and lets the first parent assignment
        ' pass the test even when it is Nothing.
        Me._SalesPerson = CType(Nothing,EntityRef(Of SalesPerson))
        Me._SalesTerritory = CType(Nothing,EntityRef(Of SalesTerritory))
    End Sub
#End Region
    
    ''' <summary>
    ''' Shared and reused, since the changing event never names a property.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    
    Protected Overridable Sub SendPropertyChanging()
        If ((Me.PropertyChangingEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Me.PropertyChangedEvent Is Nothing)  _
                    = false) Then
            ' A new args object is made per call because each one carries the changed property's
            ' name.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
