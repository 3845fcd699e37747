<Global.System.ComponentModel.Description("Sales.StoreContact: Cross-reference table mapping stores and their employees." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Indexes:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PK_StoreContact_CustomerID_ContactID (CustomerID, ContactID); " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "AK_StoreContact_rowguid (rowguid); " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "IX_StoreContact_ContactID (ContactID); " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "IX_StoreContact_ContactTypeID (ContactTypeID)"),  _
 Global.System.Data.Linq.Mapping.TableAttribute(Name:="Sales.StoreContact")>  _
Public Class StoreContact
    Implements Global.System.ComponentModel.INotifyPropertyChanging, Global.System.ComponentModel.INotifyPropertyChanged
    
    Private _CustomerID As Integer
    
    Private _ContactID As Integer
    
    Private _ContactTypeID As Integer
    
    Private _Rowguid As Global.System.Guid
    
    Private _ModifiedDate As Date
    
    Private _Contact As Global.System.Data.Linq.EntityRef(Of Contact)
    
    Private _ContactType As Global.System.Data.Linq.EntityRef(Of ContactType)
    
    Private _Store As Global.System.Data.Linq.EntityRef(Of Store)
    
    Private Shared emptyChangingEventArgs As Global.System.ComponentModel.PropertyChangingEventArgs = New Global.System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Public Sub New()
        MyBase.New
        Me._Contact = CType(Nothing,Global.System.Data.Linq.EntityRef(Of Contact))
        Me._ContactType = CType(Nothing,Global.System.Data.Linq.EntityRef(Of ContactType))
        Me._Store = CType(Nothing,Global.System.Data.Linq.EntityRef(Of Store))
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CustomerID", DbType:="int NOT NULL", IsPrimaryKey:=true),  _
     Global.System.ComponentModel.Description("Sales.StoreContact.CustomerID: Store identification number. Foreign key to Customer.C"& _ 
        "ustomerID."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_StoreContact_CustomerID_ContactID (CustomerID, ContactID)")>  _
    Public Property CustomerID() As Integer
        Get
            Return Me._CustomerID
        End Get
        Set
            If ((Me._CustomerID = value)  _
                        = false) Then
                If Me._Store.HasLoadedOrAssignedValue Then
                    Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._CustomerID = value
                Me.SendPropertyChanged("CustomerID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ContactID", DbType:="int NOT NULL", IsPrimaryKey:=true),  _
     Global.System.ComponentModel.Description("Sales.StoreContact.ContactID: Contact (store employee) identification number. Foreig"& _ 
        "n key to Contact.ContactID."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_StoreContact_CustomerID_ContactID (CustomerID, ContactID)"& _ 
        "; "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"IX_StoreContact_ContactID (ContactID)")>  _
    Public Property ContactID() As Integer
        Get
            Return Me._ContactID
        End Get
        Set
            If ((Me._ContactID = value)  _
                        = false) Then
                If Me._Contact.HasLoadedOrAssignedValue Then
                    Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._ContactID = value
                Me.SendPropertyChanged("ContactID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ContactTypeID", DbType:="int NOT NULL"),  _
     Global.System.ComponentModel.Description("Sales.StoreContact.ContactTypeID: Contact type such as owner or purchasing agent. Fo"& _ 
        "reign key to ContactType.ContactTypeID."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"IX_StoreContact_ContactTypeID (ContactTypeID)")>  _
    Public Property ContactTypeID() As Integer
        Get
            Return Me._ContactTypeID
        End Get
        Set
            If ((Me._ContactTypeID = value)  _
                        = false) Then
                If Me._ContactType.HasLoadedOrAssignedValue Then
                    Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._ContactTypeID = value
                Me.SendPropertyChanged("ContactTypeID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="rowguid", Storage:="_Rowguid", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="uniqueidentifier NOT NULL", IsDbGenerated:=true),  _
     Global.System.ComponentModel.Description("Sales.StoreContact.rowguid: ROWGUIDCOL number uniquely identifying the record. Used "& _ 
        "to support a merge replication sample."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"AK_StoreContact_rowguid (rowguid)")>  _
    Public Property Rowguid() As Global.System.Guid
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true),  _
     Global.System.ComponentModel.Description("Sales.StoreContact.ModifiedDate: Date and time the record was last updated.")>  _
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
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Contact_StoreContact", Storage:="_Contact", ThisKey:="ContactID", OtherKey:="Id", IsForeignKey:=true)>  _
    Public Property Contact() As Contact
        Get
            Return Me._Contact.Entity
        End Get
        Set
            Dim previousValue As Contact = Me._Contact.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Contact.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing)  _
                            = false) Then
                    Me._Contact.Entity = Nothing
                    previousValue.StoreContacts.Remove(Me)
                End If
                Me._Contact.Entity = value
                If ((value Is Nothing)  _
                            = false) Then
                    value.StoreContacts.Add(Me)
                    Me._ContactID = value.Id
                Else
                    Me._ContactID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("Contact")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ContactType_StoreContact", Storage:="_ContactType", ThisKey:="ContactTypeID", OtherKey:="Id", IsForeignKey:=true)>  _
    Public Property ContactType() As ContactType
        Get
            Return Me._ContactType.Entity
        End Get
        Set
            Dim previousValue As ContactType = Me._ContactType.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._ContactType.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing)  _
                            = false) Then
                    Me._ContactType.Entity = Nothing
                    previousValue.StoreContacts.Remove(Me)
                End If
                Me._ContactType.Entity = value
                If ((value Is Nothing)  _
                            = false) Then
                    value.StoreContacts.Add(Me)
                    Me._ContactTypeID = value.Id
                Else
                    Me._ContactTypeID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("ContactType")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Store_StoreContact", Storage:="_Store", ThisKey:="CustomerID", OtherKey:="CustomerID", IsForeignKey:=true)>  _
    Public Property Store() As Store
        Get
            Return Me._Store.Entity
        End Get
        Set
            Dim previousValue As Store = Me._Store.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Store.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing)  _
                            = false) Then
                    Me._Store.Entity = Nothing
                    previousValue.StoreContacts.Remove(Me)
                End If
                Me._Store.Entity = value
                If ((value Is Nothing)  _
                            = false) Then
                    value.StoreContacts.Add(Me)
                    Me._CustomerID = value.CustomerID
                Else
                    Me._CustomerID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("Store")
            End If
        End Set
    End Property
    
    Public Event PropertyChanging As Global.System.ComponentModel.PropertyChangingEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Overridable Sub SendPropertyChanging()
        If ( Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ( Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
