Imports System.ComponentModel

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Person.ContactType"), _
 Description("Person.ContactType: Lookup table containing the types of contacts stored in Contact.
Indexes:
PK_ContactType_ContactTypeID (ContactTypeID); 
AK_ContactType_Name (Name)")> _
Partial Public Class ContactType
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

    Private _Id As Integer

    Private _Name As String

    Private _ModifiedDate As System.DateTime

    Private _StoreContacts As System.Data.Linq.EntitySet(Of StoreContact)

    Private _VendorContacts As System.Data.Linq.EntitySet(Of VendorContact)

#Region "Extensibility Method Definitions"
    Partial Private Sub OnLoaded()
    End Sub
    Partial Private Sub OnValidate(ByVal action As System.Data.Linq.ChangeAction)
    End Sub
    Partial Private Sub OnCreated()
    End Sub
    Partial Private Sub OnIdChanging(ByVal value As Integer)
    End Sub
    Partial Private Sub OnIdChanged()
    End Sub
    Partial Private Sub OnNameChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnNameChanged()
    End Sub
    Partial Private Sub OnModifiedDateChanging(ByVal value As System.DateTime)
    End Sub
    Partial Private Sub OnModifiedDateChanged()
    End Sub
#End Region

    Public Sub New()

        MyBase.New()

        Me._StoreContacts = New System.Data.Linq.EntitySet(Of StoreContact)(AddressOf Me.attach_StoreContacts, AddressOf Me.detach_StoreContacts)

        Me._VendorContacts = New System.Data.Linq.EntitySet(Of VendorContact)(AddressOf Me.attach_VendorContacts, AddressOf Me.detach_VendorContacts)

        OnCreated()
    End Sub

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Id", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, Name:="ContactTypeID", DbType:="int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True), _
     Description("Person.ContactType.ContactTypeID: Primary key for ContactType records.
PK_ContactType_ContactTypeID (ContactTypeID)")> _
    Public Property Id() As Integer
        Get
            Return Me._Id
        End Get
        Set(ByVal value As Integer)
            If ((Me._Id = value) = False) Then
                Me.OnIdChanging(value)
                Me.SendPropertyChanging()
                Me._Id = value
                Me.SendPropertyChanged("Id")
                Me.OnIdChanged()
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="nvarchar(50) NOT NULL", CanBeNull:=False), _
     Description("Person.ContactType.Name: Contact type description.
AK_ContactType_Name (Name)")> _
    Public Property Name() As String
        Get
            Return Me._Name
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Name, value) = False) Then
                Me.OnNameChanging(value)
                Me.SendPropertyChanging()
                Me._Name = value
                Me.SendPropertyChanged("Name")
                Me.OnNameChanged()
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=True), _
     Description("Person.ContactType.ModifiedDate: Date and time the record was last updated.")> _
    Public Property ModifiedDate() As System.DateTime
        Get
            Return Me._ModifiedDate
        End Get
        Set(ByVal value As System.DateTime)
            If (System.DateTime.Compare(Me._ModifiedDate, value) <> 0) Then
                Me.OnModifiedDateChanging(value)
                Me.SendPropertyChanging()
                Me._ModifiedDate = value
                Me.SendPropertyChanged("ModifiedDate")
                Me.OnModifiedDateChanged()
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ContactType_StoreContact", Storage:="_StoreContacts", ThisKey:="Id", OtherKey:="ContactTypeID")> _
    Public Property StoreContacts() As System.Data.Linq.EntitySet(Of StoreContact)
        Get
            Return Me._StoreContacts
        End Get
        Set(ByVal value As System.Data.Linq.EntitySet(Of StoreContact))
            Me._StoreContacts.Assign(value)
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ContactType_VendorContact", Storage:="_VendorContacts", ThisKey:="Id", OtherKey:="ContactTypeID")> _
    Public Property VendorContacts() As System.Data.Linq.EntitySet(Of VendorContact)
        Get
            Return Me._VendorContacts
        End Get
        Set(ByVal value As System.Data.Linq.EntitySet(Of VendorContact))
            Me._VendorContacts.Assign(value)
        End Set
    End Property

    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub

    Private Sub attach_StoreContacts(ByVal entity As StoreContact)
        Me.SendPropertyChanging()
        entity.ContactType = Me
    End Sub

    Private Sub detach_StoreContacts(ByVal entity As StoreContact)
        Me.SendPropertyChanging()
        entity.ContactType = Nothing
    End Sub

    Private Sub attach_VendorContacts(ByVal entity As VendorContact)
        Me.SendPropertyChanging()
        entity.ContactType = Me
    End Sub

    Private Sub detach_VendorContacts(ByVal entity As VendorContact)
        Me.SendPropertyChanging()
        entity.ContactType = Nothing
    End Sub

End Class
