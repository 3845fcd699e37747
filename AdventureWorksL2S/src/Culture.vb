' Maps a row of the culture lookup table to a LINQ to SQL entity and keeps its change
' notifications and its ProductModelProductDescriptionCulture rows in step. Each scalar setter
' raises PropertyChanging before writing and PropertyChanged after, and only when the value really
' differs, so a tracking DataContext can record the original state first. The constructor wires
' the child EntitySet to the attach and detach handlers, which run as rows enter or leave the set
' and point each row's Culture back at this object or clear it.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping



<Table(Name:="Production.Culture"),  _
 Description("Production.Culture: Lookup table containing the languages in which some AdventureWorks data is stored." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Indexes:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PK_Culture_CultureID (CultureID); " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "AK_Culture_Name (Name)")>  _
Public Class Culture
    Implements INotifyPropertyChanging, INotifyPropertyChanged
    
    ''' <summary>
    ''' One shared instance with an empty property name serves every changing notification, so no
    ''' arguments object is allocated per write and listeners learn only that this object is about
    ''' to change, not which member.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    Private _Id As String
    
    Private _Name As String
    
    Private _ModifiedDate As Date
    
    Private _ProductModelProductDescriptionCultures As EntitySet(Of ProductModelProductDescriptionCulture)
    
    Public Sub New()
        MyBase.New
        ' The handlers passed here run on each addition to and removal from the set, keeping the
        ' child's side of the association in step.
        Me._ProductModelProductDescriptionCultures = New EntitySet(Of ProductModelProductDescriptionCulture)(AddressOf Me.attach_ProductModelProductDescriptionCultures, AddressOf Me.detach_ProductModelProductDescriptionCultures)
    End Sub
    
    <Column(Name:="CultureID", Storage:="_Id", DbType:="nchar(6) NOT NULL", CanBeNull:=false, IsPrimaryKey:=true),  _
     Description("Production.Culture.CultureID: Primary key for Culture records." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PK_Culture_CultureID (CultureID)")>  _
    Public Property Id() As String
        Get
            Return Me._Id
        End Get
        Set
            ' String.Equals treats two Nothing values as equal and compares ordinally, so
            ' assigning the same text again raises no events; values read from the nchar(6) column
            ' come back padded to six characters, so "en" and a read-back "en    " count as
            ' different.
            If String.Equals(Me._Id, value) = false Then
                Me.SendPropertyChanging
                Me._Id = value
                Me.SendPropertyChanged("Id")
            End If
        End Set
    End Property
    
    <Column(Storage:="_Name", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false),  _
     Description("Production.Culture.Name: Culture description." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "AK_Culture_Name (Name)")>  _
    Public Property Name() As String
        Get
            Return Me._Name
        End Get
        Set
            If String.Equals(Me._Name, value) = false Then
                Me.SendPropertyChanging
                Me._Name = value
                Me.SendPropertyChanged("Name")
            End If
        End Set
    End Property
    
    <Column(Storage:="_ModifiedDate", AutoSync:=AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true),  _
     Description("Production.Culture.ModifiedDate: Date and time the record was last updated.")>  _
    Public Property ModifiedDate() As Date
        Get
            Return Me._ModifiedDate
        End Get
        Set
            ' The database supplies this column and AutoSync.Always reads it back after each
            ' insert and update, so a locally set value is replaced by the stored one after the
            ' next submit.
            If (Me._ModifiedDate <> value) Then
                Me.SendPropertyChanging
                Me._ModifiedDate = value
                Me.SendPropertyChanged("ModifiedDate")
            End If
        End Set
    End Property
    
    <Association(Name:="Culture_ProductModelProductDescriptionCulture", Storage:="_ProductModelProductDescriptionCultures", ThisKey:="Id", OtherKey:="CultureID")>  _
    Public Property ProductModelProductDescriptionCultures() As EntitySet(Of ProductModelProductDescriptionCulture)
        Get
            Return Me._ProductModelProductDescriptionCultures
        End Get
        Set
            ' Assign replaces the set's contents rather than the set object, so the attach and
            ' detach handlers still run for every row added or removed.
            Me._ProductModelProductDescriptionCultures.Assign(value)
        End Set
    End Property
    
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    
    Private Sub attach_ProductModelProductDescriptionCultures(ByVal entity As ProductModelProductDescriptionCulture)
        ' Raising changing on this culture before touching the child lets a tracker record this
        ' side of the link first.
        Me.SendPropertyChanging
        entity.Culture = Me
    End Sub
    
    Private Sub detach_ProductModelProductDescriptionCultures(ByVal entity As ProductModelProductDescriptionCulture)
        Me.SendPropertyChanging
        entity.Culture = Nothing
    End Sub
End Class
