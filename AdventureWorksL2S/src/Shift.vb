' Maps rows of HumanResources.Shift, a lookup of work shifts with start and end times, to
' change-notifying objects for LINQ to SQL. The department history records that use each shift are
' held in a tracked collection. Each setter compares the old and new values, and only on a
' difference raises PropertyChanging, writes the field and raises PropertyChanged. The constructor
' wires the collection to callbacks that set or clear each history record's Shift as it is added
' or removed, so both sides of the relation stay in step.
Option Strict On
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq
Imports System.Linq.Expressions
Imports System.ComponentModel


'''<summary>
'''HumanResources.Shift: Work shift lookup table.
'Indexes:
'PK_Shift_ShiftID (ShiftID); 
'AK_Shift_Name (Name); 
'AK_Shift_StartTime_EndTime (StartTime, EndTime)
'''</summary>
<Table(Name:="HumanResources.Shift"),
 Description("HumanResources.Shift: Work shift lookup table." & vbCrLf & "Indexes:" & vbCrLf & "PK_Shift_ShiftID (ShiftID); " & vbCrLf & "AK_Shift_Name (Name); " & vbCrLf & "AK_Shift_StartTime_EndTime (StartTime, EndTime)")>  _
Public Class Shift
    Implements INotifyPropertyChanging, INotifyPropertyChanged
    
    ''' <summary>
    ''' Byte matches the tinyint column, so shift ids lie between 0 and 255. The database generates
    ''' them.
    ''' </summary>
    Private _Id As Byte
    
    Private _Name As String
    
    ''' <summary>
    ''' StartTime and EndTime are not database generated, so the values set here are the ones
    ''' inserted. Nothing in this class checks that EndTime follows StartTime.
    ''' </summary>
    Private _StartTime As Date
    
    Private _EndTime As Date
    
    Private _ModifiedDate As Date
    
    Private _EmployeeDepartmentHistories As EntitySet(Of EmployeeDepartmentHistory)
    
#Region "Primitive Properties"
    
    '''<summary>
    '''HumanResources.Shift.ShiftID: Primary key for Shift records.
    'PK_Shift_ShiftID (ShiftID)
    '''</summary>
    <Column(Name:="ShiftID", Storage:="_Id", AutoSync:=AutoSync.OnInsert, DbType:="tinyint NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true),
     Description("HumanResources.Shift.ShiftID: Primary key for Shift records." & vbCrLf & "PK_Shift_ShiftID (ShiftID)")>  _
    Public Property Id() As Byte
        Get
            Return Me._Id
        End Get
        Set
            ' The identity value is copied back into _Id after an insert, under AutoSync.OnInsert.
            ' Assigning the same Byte raises no events.
            If (Me._Id = value) = false Then
                Me.SendPropertyChanging
                Me._Id = value
                Me.SendPropertyChanged("Id")
            End If
        End Set
    End Property
    
    '''<summary>
    '''HumanResources.Shift.Name: Shift description.
    'AK_Shift_Name (Name)
    '''</summary>
    <Column(Storage:="_Name", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false),
     Description("HumanResources.Shift.Name: Shift description." & vbCrLf & "AK_Shift_Name (Name)")>  _
    Public Property Name() As String
        Get
            Return Me._Name
        End Get
        Set
            ' Ordinal, case-sensitive comparison: "Day" to "day" counts as a change, and Nothing
            ' over Nothing does not.
            If (String.Equals(Me._Name, value) = false) Then
                Me.SendPropertyChanging
                Me._Name = value
                Me.SendPropertyChanged("Name")
            End If
        End Set
    End Property
    
    '''<summary>
    '''HumanResources.Shift.StartTime: Shift start time.
    'AK_Shift_StartTime_EndTime (StartTime, EndTime)
    '''</summary>
    <Column(Storage:="_StartTime", DbType:="datetime NOT NULL"),
     Description("HumanResources.Shift.StartTime: Shift start time." & vbCrLf & "AK_Shift_StartTime_EndTime (StartTime, EndTime)")>  _
    Public Property StartTime() As Date
        Get
            Return Me._StartTime
        End Get
        Set
            ' DateTime.Compare sees only ticks, so a change of Kind with the same ticks raises no
            ' events.
            If (DateTime.Compare(Me._StartTime, value) = 0) = false Then
                Me.SendPropertyChanging
                Me._StartTime = value
                Me.SendPropertyChanged("StartTime")
            End If
        End Set
    End Property
    
    '''<summary>
    '''HumanResources.Shift.EndTime: Shift end time.
    'AK_Shift_StartTime_EndTime (StartTime, EndTime)
    '''</summary>
    <Column(Storage:="_EndTime", DbType:="datetime NOT NULL"),
     Description("HumanResources.Shift.EndTime: Shift end time." & vbCrLf & "AK_Shift_StartTime_EndTime (StartTime, EndTime)")>  _
    Public Property EndTime() As Date
        Get
            Return Me._EndTime
        End Get
        Set
            ' Uses the same tick comparison as StartTime.
            If (DateTime.Compare(Me._EndTime, value) = 0) = false Then
                Me.SendPropertyChanging
                Me._EndTime = value
                Me.SendPropertyChanged("EndTime")
            End If
        End Set
    End Property
    
    '''<summary>
    '''HumanResources.Shift.ModifiedDate: Date and time the record was last updated.
    '''</summary>
    <Column(Storage:="_ModifiedDate", AutoSync:=AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true),
     Description("HumanResources.Shift.ModifiedDate: Date and time the record was last updated.")>  _
    Public Property ModifiedDate() As Date
        Get
            Return Me._ModifiedDate
        End Get
        Set
            ' Database-generated with AutoSync.Always, so the stored value overwrites this one
            ' after every insert or update.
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
    ''' Joins this shift's Id to EmployeeDepartmentHistory.ShiftID. The set is filled from history
    ''' rows with that key.
    ''' </summary>
    <Association(Name:="Shift_EmployeeDepartmentHistory", Storage:="_EmployeeDepartmentHistories", ThisKey:="Id", OtherKey:="ShiftID")>  _
    Public Property EmployeeDepartmentHistories() As EntitySet(Of EmployeeDepartmentHistory)
        Get
            Return Me._EmployeeDepartmentHistories
        End Get
        Set
            ' Assign replaces the contents of the existing set, so each record moved in or out
            ' still passes through the attach or detach callback.
            Me._EmployeeDepartmentHistories.Assign(value)
        End Set
    End Property
#End Region
    
#Region "Foreign Keys"
#End Region
    
#Region "Constructor"
    Public Sub New()
        MyBase.New
        ' Created once per instance, so the property never returns Nothing after construction.
        Me._EmployeeDepartmentHistories = New EntitySet(Of EmployeeDepartmentHistory)(AddressOf Me.attach_EmployeeDepartmentHistories, AddressOf Me.detach_EmployeeDepartmentHistories)
    End Sub
#End Region
    
    ''' <summary>
    ''' Reused for every PropertyChanging call, since that event names no property.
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
            ' Each call builds its own args so that listeners receive the changed property's name.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    
    Private Sub attach_EmployeeDepartmentHistories(ByVal entity As EmployeeDepartmentHistory)
        ' Reports this shift as changing before the new record is linked to it.
        Me.SendPropertyChanging
        ' Sets the added record's Shift to this instance, matching its place in the set.
        entity.Shift = Me
    End Sub
    
    Private Sub detach_EmployeeDepartmentHistories(ByVal entity As EmployeeDepartmentHistory)
        ' Reports the change before the link is removed.
        Me.SendPropertyChanging
        ' Clears the removed record's Shift, so it no longer refers to this instance.
        entity.Shift = Nothing
    End Sub
End Class
