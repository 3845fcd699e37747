' Maps rows of HumanResources.Department and exposes the EmployeeDepartmentHistory rows that
' reference a department as an EntitySet. Scalar setters raise PropertyChanging and
' PropertyChanged only when the new value differs from the stored one. The EntitySet is built with
' attach and detach callbacks, so adding a history row to the collection sets that row's
' Department to this object and removing it sets it to Nothing. The collection and the child's
' reference therefore move together.
Option Strict On
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="HumanResources.Department"),
 Global.System.ComponentModel.Description("HumanResources.Department: Lookup table containing the departments within the Adventure Works Cycles company." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Indexes:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PK_Department_DepartmentID (DepartmentID); " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "AK_Department_Name (Name)")> _
Public Class Department
    Implements INotifyPropertyChanging, INotifyPropertyChanged
    ''' <summary>
    ''' The shared args carry an empty property name, so changing notifications here never say which
    ''' property is about to change.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    Private _Id As Short
    Private _Name As String
    Private _GroupName As String
    Private _ModifiedDate As Date
    Private _EmployeeDepartmentHistories As EntitySet(Of EmployeeDepartmentHistory)
    Public Sub New()
        MyBase.New()
        ' The two callbacks handed to the EntitySet run on each Add and Remove; they are what ties
        ' collection edits to the child's Department property.
        Me._EmployeeDepartmentHistories = New EntitySet(Of EmployeeDepartmentHistory)(AddressOf Me.attach_EmployeeDepartmentHistories, AddressOf Me.detach_EmployeeDepartmentHistories)
    End Sub
    ''' <summary>
    ''' DepartmentID is a smallint identity column filled by the database. AutoSync.OnInsert copies
    ''' the new value into Id after an insert, so a new department reads 0 until it is saved.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="DepartmentID", Storage:="_Id", AutoSync:=AutoSync.OnInsert, DbType:="smallint NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true),
     Global.System.ComponentModel.Description("HumanResources.Department.DepartmentID: Primary key for Department records." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PK_Department_DepartmentID (DepartmentID)")> _
    Public Property Id() As Short
        Get
            Return Me._Id
        End Get
        Set(ByVal value As Short)
            If ((Me._Id = value) <> True) Then
                Me.SendPropertyChanging
                Me._Id = value
                Me.SendPropertyChanged("Id")
            End If
        End Set
    End Property
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false),
     Global.System.ComponentModel.Description("HumanResources.Department.Name: Name of the department." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "AK_Department_Name (Name)")> _
    Public Property Name() As String
        Get
            Return Me._Name
        End Get
        Set(ByVal value As String)
            ' String.Equals accepts Nothing on either side, so a change between Nothing and a
            ' string is detected. The column is declared NOT NULL, however, so Nothing must not
            ' reach a save.
            If (String.Equals(Me._Name, value) <> True) Then
                Me.SendPropertyChanging
                Me._Name = value
                Me.SendPropertyChanged("Name")
            End If
        End Set
    End Property
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_GroupName", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false),
     Global.System.ComponentModel.Description("HumanResources.Department.GroupName: Name of the group to which the department belongs.")> _
    Public Property GroupName() As String
        Get
            Return Me._GroupName
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._GroupName, value) <> True) Then
                Me.SendPropertyChanging
                Me._GroupName = value
                Me.SendPropertyChanged("GroupName")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Database-generated and refreshed after every insert and update, so any value written here is
    ''' overwritten by the stored timestamp.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true),
     Global.System.ComponentModel.Description("HumanResources.Department.ModifiedDate: Date and time the record was last updated.")> _
    Public Property ModifiedDate() As Date
        Get
            Return Me._ModifiedDate
        End Get
        Set(ByVal value As Date)
            If ((Me._ModifiedDate = value) <> True) Then
                Me.SendPropertyChanging
                Me._ModifiedDate = value
                Me.SendPropertyChanged("ModifiedDate")
            End If
        End Set
    End Property
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Department_EmployeeDepartmentHistory", Storage:="_EmployeeDepartmentHistories", ThisKey:="Id", OtherKey:="DepartmentID")> _
    Public Property EmployeeDepartmentHistories() As EntitySet(Of EmployeeDepartmentHistory)
        Get
            Return Me._EmployeeDepartmentHistories
        End Get
        Set(ByVal value As EntitySet(Of EmployeeDepartmentHistory))
            ' Assign replaces the contents of the existing set instead of replacing the field, so
            ' the attach and detach callbacks wired in the constructor stay in place.
            Me._EmployeeDepartmentHistories.Assign(value)
        End Set
    End Property
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    Protected Overridable Sub SendPropertyChanging()
        If ((Not (Me.PropertyChangingEvent) Is Nothing) _
                    = true) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If ((Not (Me.PropertyChangedEvent) Is Nothing) _
                    = true) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    ''' <summary>
    ''' Raises this department's changing notification before the child is re-pointed, then points
    ''' the added history row's Department at this object.
    ''' </summary>
    Private Sub attach_EmployeeDepartmentHistories(ByVal entity As EmployeeDepartmentHistory)
        Me.SendPropertyChanging
        entity.Department = Me
    End Sub
    ''' <summary>
    ''' A row removed from the set is left with no Department; the parent again signals a change
    ''' first.
    ''' </summary>
    Private Sub detach_EmployeeDepartmentHistories(ByVal entity As EmployeeDepartmentHistory)
        Me.SendPropertyChanging
        entity.Department = CType(Nothing, Department)
    End Sub
End Class
