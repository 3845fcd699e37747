Option Explicit On
Option Strict On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Person.AddressType"),  _
    Global.System.ComponentModel.DescriptionAttribute("Person.AddressType: Types of addresses stored in the Address table. "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Indexes:"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_AddressType_AddressTypeID (AddressTypeID); "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"AK_AddressType_Name (Name); "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"AK_AddressType_rowguid (rowguid)")>  _
Public Class AddressType
       Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private _Id As Integer
	
	Private _Name As String
	
	Private _Rowguid As System.Guid
	
	Private _ModifiedDate As System.DateTime
	
	Private _VendorAddresses As EntitySet(Of VendorAddress)
	
	Private _CustomerAddresses As EntitySet(Of CustomerAddress)
	
	Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
	
	Public Sub New()
		MyBase.New
		Me._VendorAddresses = New EntitySet(Of VendorAddress)(AddressOf Me.attach_VendorAddresses, AddressOf Me.detach_VendorAddresses)
		Me._CustomerAddresses = New EntitySet(Of CustomerAddress)(AddressOf Me.attach_CustomerAddresses, AddressOf Me.detach_CustomerAddresses)
	End Sub
	
       <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="AddressTypeID", Storage:="_Id", AutoSync:=AutoSync.OnInsert, DbType:="int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true),  _
        Global.System.ComponentModel.DescriptionAttribute("Person.AddressType.AddressTypeID: Primary key for AddressType records."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_AddressType_AddressTypeID (AddressTypeID)")>  _
       Public Property Id() As Integer
           Get
               Return Me._Id
           End Get
           Set
               If ((Me._Id = value)  _
                           = false) Then
                   Me.SendPropertyChanging
                   Me._Id = value
                   Me.SendPropertyChanged("Id")
               End If
           End Set
       End Property
       
       <Global.System.ComponentModel.DescriptionAttribute("Person.AddressType.Name: Address type description. For example, Billing, Home, or Ship"& _ 
           "ping."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"AK_AddressType_Name (Name)"),  _
        Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Name", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false)>  _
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
       
       <Global.System.ComponentModel.DescriptionAttribute("Person.AddressType.rowguid: ROWGUIDCOL number uniquely identifying the record. Used to"& _ 
           " support a merge replication sample."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"AK_AddressType_rowguid (rowguid)"),  _
        Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="rowguid", Storage:="_Rowguid", AutoSync:=AutoSync.Always, DbType:="uniqueidentifier NOT NULL", IsDbGenerated:=true)>  _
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
       
       <Global.System.ComponentModel.DescriptionAttribute("Person.AddressType.ModifiedDate: Date and time the record was last updated."),  _
        Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true)>  _
       Public Property ModifiedDate() As System.DateTime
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
       
       <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="AddressType_VendorAddress", Storage:="_VendorAddresses", ThisKey:="Id", OtherKey:="AddressTypeID")>  _
       Public Property VendorAddresses() As EntitySet(Of VendorAddress)
           Get
               Return Me._VendorAddresses
           End Get
           Set
               Me._VendorAddresses.Assign(value)
           End Set
       End Property
       
       <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="AddressType_CustomerAddress", Storage:="_CustomerAddresses", ThisKey:="Id", OtherKey:="AddressTypeID")>  _
       Public Property CustomerAddresses() As EntitySet(Of CustomerAddress)
           Get
               Return Me._CustomerAddresses
           End Get
           Set
               Me._CustomerAddresses.Assign(value)
           End Set
       End Property
       
       Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
       
       Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
       
       Protected Overridable Sub SendPropertyChanging()
           If ((Me.PropertyChangingEvent Is Nothing)  _
                       = false) Then
               RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
           End If
       End Sub
       
       Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
           If ((Me.PropertyChangedEvent Is Nothing)  _
                       = false) Then
               RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
           End If
       End Sub
       
       Private Sub attach_VendorAddresses(ByVal entity As VendorAddress)
           Me.SendPropertyChanging
           entity.AddressType = Me
       End Sub
       
       Private Sub detach_VendorAddresses(ByVal entity As VendorAddress)
           Me.SendPropertyChanging
           entity.AddressType = Nothing
       End Sub
       
       Private Sub attach_CustomerAddresses(ByVal entity As CustomerAddress)
           Me.SendPropertyChanging
           entity.AddressType = Me
       End Sub
       
       Private Sub detach_CustomerAddresses(ByVal entity As CustomerAddress)
           Me.SendPropertyChanging
           entity.AddressType = Nothing
       End Sub
   End Class
