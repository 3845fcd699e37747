' Maps rows of Production.ScrapReason, a lookup of manufacturing failure reasons, to
' change-notifying objects for LINQ to SQL. The work orders that reference each reason are held in
' a tracked collection. Setters raise PropertyChanging, write the field and raise PropertyChanged
' only when the new value differs. Adding a work order to the collection or removing it runs
' callbacks from the constructor that set or clear that work order's ScrapReason.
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
'''Production.ScrapReason: Manufacturing failure reasons lookup table.
'Indexes:
'PK_ScrapReason_ScrapReasonID (ScrapReasonID); 
'AK_ScrapReason_Name (Name)
'''</summary>
<Table(Name:="Production.ScrapReason"),
 Description("Production.ScrapReason: Manufacturing failure reasons lookup table." & vbCrLf & "Indexes:" & vbCrLf & "PK_ScrapReason_ScrapReasonID (ScrapReasonID); " & vbCrLf & "AK_ScrapReason_Name (Name)")>  _
Public Class ScrapReason
    Implements INotifyPropertyChanging, INotifyPropertyChanged
    
    ''' <summary>
    ''' Short matches the smallint column, so ids lie between -32768 and 32767. LINQ to SQL writes
    ''' this field directly through Storage.
    ''' </summary>
    Private _Id As Short
    
    Private _Name As String
    
    Private _ModifiedDate As Date
    
    Private _WorkOrders As EntitySet(Of WorkOrder)
    
#Region "Primitive Properties"
    
    '''<summary>
    '''Production.ScrapReason.ScrapReasonID: Primary key for ScrapReason records.
    'PK_ScrapReason_ScrapReasonID (ScrapReasonID)
    '''</summary>
    <Column(Name:="ScrapReasonID", Storage:="_Id", AutoSync:=AutoSync.OnInsert, DbType:="smallint NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true),
     Description("Production.ScrapReason.ScrapReasonID: Primary key for ScrapReason records." & vbCrLf & "PK_ScrapReason_ScrapReasonID (ScrapReasonID)")>  _
    Public Property Id() As Short
        Get
            Return Me._Id
        End Get
        Set
            ' The database identity supplies this value, and AutoSync.OnInsert copies it back
            ' after an insert. The equality test keeps a same-value assignment silent.
            If (Me._Id = value) = false Then
                Me.SendPropertyChanging
                Me._Id = value
                Me.SendPropertyChanged("Id")
            End If
        End Set
    End Property
    
    '''<summary>
    '''Production.ScrapReason.Name: Failure description.
    'AK_ScrapReason_Name (Name)
    '''</summary>
    <Column(Storage:="_Name", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false),
     Description("Production.ScrapReason.Name: Failure description." & vbCrLf & "AK_ScrapReason_Name (Name)")>  _
    Public Property Name() As String
        Get
            Return Me._Name
        End Get
        Set
            ' The comparison is ordinal and case-sensitive: "Wheel" to "wheel" raises both events,
            ' while Nothing over Nothing raises none.
            If (String.Equals(Me._Name, value) = false) Then
                Me.SendPropertyChanging
                Me._Name = value
                Me.SendPropertyChanged("Name")
            End If
        End Set
    End Property
    
    '''<summary>
    '''Production.ScrapReason.ModifiedDate: Date and time the record was last updated.
    '''</summary>
    <Column(Storage:="_ModifiedDate", AutoSync:=AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true),
     Description("Production.ScrapReason.ModifiedDate: Date and time the record was last updated.")>  _
    Public Property ModifiedDate() As Date
        Get
            Return Me._ModifiedDate
        End Get
        Set
            ' Comparing ticks ignores Kind. AutoSync.Always replaces this value from the database
            ' after each insert or update.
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
    ''' Joins Id to WorkOrder.ScrapReasonID. Only work orders with a matching key belong to this
    ''' set.
    ''' </summary>
    <Association(Name:="ScrapReason_WorkOrder", Storage:="_WorkOrders", ThisKey:="Id", OtherKey:="ScrapReasonID")>  _
    Public Property WorkOrders() As EntitySet(Of WorkOrder)
        Get
            Return Me._WorkOrders
        End Get
        Set
            ' Assign swaps the contents, not the set, so the attach and detach callbacks keep
            ' running for each work order moved in or out.
            Me._WorkOrders.Assign(value)
        End Set
    End Property
#End Region
    
#Region "Foreign Keys"
#End Region
    
#Region "Constructor"
    Public Sub New()
        MyBase.New
        ' Built once here, so WorkOrders is not Nothing after construction.
        Me._WorkOrders = New EntitySet(Of WorkOrder)(AddressOf Me.attach_WorkOrders, AddressOf Me.detach_WorkOrders)
    End Sub
#End Region
    
    ''' <summary>
    ''' One shared instance, since the changing event carries no property name.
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
            ' A fresh args object is needed per call to carry the property name.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    
    Private Sub attach_WorkOrders(ByVal entity As WorkOrder)
        Me.SendPropertyChanging
        ' Points the added work order back at this reason, keeping both sides of the link in step.
        entity.ScrapReason = Me
    End Sub
    
    Private Sub detach_WorkOrders(ByVal entity As WorkOrder)
        Me.SendPropertyChanging
        ' Clears the removed work order's reference to this reason.
        entity.ScrapReason = Nothing
    End Sub
End Class
