Option Strict On
Option Explicit On

Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Purchasing.VendorAddress"),  _
 System.ComponentModel.DescriptionAttribute("Purchasing.VendorAddress: Cross-reference mapping vendors and addresses."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Indexes:"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_VendorAddress_VendorID_AddressID (VendorID, AddressID); "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"IX_VendorAddress_AddressID (AddressID)")>  _
Public Class VendorAddress
    Implements Global.System.ComponentModel.INotifyPropertyChanging, Global.System.ComponentModel.INotifyPropertyChanged
    
    Private Shared emptyChangingEventArgs As Global.System.ComponentModel.PropertyChangingEventArgs = New Global.System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Private _VendorID As Integer
    
    Private _AddressID As Integer
    
    Private _AddressTypeID As Integer
    
    Private _ModifiedDate As Date
    
    Private _Address As EntityRef(Of Address)
    
    Private _AddressType As EntityRef(Of AddressType)
    
    Private _Vendor As EntityRef(Of Vendor)
    
    Public Sub New()
        MyBase.New
        Me._Address = CType(Nothing,EntityRef(Of Address))
        Me._AddressType = CType(Nothing,EntityRef(Of AddressType))
        Me._Vendor = CType(Nothing,EntityRef(Of Vendor))
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_VendorID", DbType:="int NOT NULL", IsPrimaryKey:=true),  _
     System.ComponentModel.DescriptionAttribute("Purchasing.VendorAddress.VendorID: Primary key. Foreign key to Vendor.VendorID."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_Ve"& _ 
        "ndorAddress_VendorID_AddressID (VendorID, AddressID)")>  _
    Public Property VendorID() As Integer
        Get
            Return Me._VendorID
        End Get
        Set
            If ((Me._VendorID = value)  _
                        = false) Then
                If Me._Vendor.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._VendorID = value
                Me.SendPropertyChanged("VendorID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AddressID", DbType:="int NOT NULL", IsPrimaryKey:=true),  _
     System.ComponentModel.DescriptionAttribute("Purchasing.VendorAddress.AddressID: Primary key. Foreign key to Address.AddressID."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_Vendor"& _ 
        "Address_VendorID_AddressID (VendorID, AddressID); "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"IX_Ven"& _ 
        "dorAddress_AddressID (AddressID)")>  _
    Public Property AddressID() As Integer
        Get
            Return Me._AddressID
        End Get
        Set
            If ((Me._AddressID = value)  _
                        = false) Then
                If Me._Address.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._AddressID = value
                Me.SendPropertyChanged("AddressID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AddressTypeID", DbType:="int NOT NULL"),  _
     System.ComponentModel.DescriptionAttribute("Purchasing.VendorAddress.AddressTypeID: Address type. Foreign key to AddressType.Addr"& _ 
        "essTypeID.")>  _
    Public Property AddressTypeID() As Integer
        Get
            Return Me._AddressTypeID
        End Get
        Set
            If ((Me._AddressTypeID = value)  _
                        = false) Then
                If Me._AddressType.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._AddressTypeID = value
                Me.SendPropertyChanged("AddressTypeID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true),  _
     System.ComponentModel.DescriptionAttribute("Purchasing.VendorAddress.ModifiedDate: Date and time the record was last updated.")>  _
    Public Property ModifiedDate() As Date
        Get
            Return Me._ModifiedDate
        End Get
        Set
            If (Me._ModifiedDate = value)  _
                        = false Then
                Me.SendPropertyChanging
                Me._ModifiedDate = value
                Me.SendPropertyChanged("ModifiedDate")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Address_VendorAddress", Storage:="_Address", ThisKey:="AddressID", OtherKey:="Id", IsForeignKey:=true)>  _
    Public Property Address() As Address
        Get
            Return Me._Address.Entity
        End Get
        Set
            Dim previousValue As Address = Me._Address.Entity
            If ((Object.Equals(previousValue, value)  _
                        = false)  _
                        OrElse (Me._Address.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If (previousValue Is Nothing = false) Then
                    Me._Address.Entity = Nothing
                    previousValue.VendorAddresses.Remove(Me)
                End If
                Me._Address.Entity = value
                If (value Is Nothing = false) Then
                    value.VendorAddresses.Add(Me)
                    Me._AddressID = value.Id
                Else
                    Me._AddressID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("Address")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="AddressType_VendorAddress", Storage:="_AddressType", ThisKey:="AddressTypeID", OtherKey:="Id", IsForeignKey:=true)>  _
    Public Property AddressType() As AddressType
        Get
            Return Me._AddressType.Entity
        End Get
        Set
            Dim previousValue As AddressType = Me._AddressType.Entity
            If ((Object.Equals(previousValue, value)  _
                        = false)  _
                        OrElse (Me._AddressType.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If (previousValue Is Nothing = false) Then
                    Me._AddressType.Entity = Nothing
                    previousValue.VendorAddresses.Remove(Me)
                End If
                Me._AddressType.Entity = value
                If (value Is Nothing = false) Then
                    value.VendorAddresses.Add(Me)
                    Me._AddressTypeID = value.Id
                Else
                    Me._AddressTypeID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("AddressType")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Vendor_VendorAddress", Storage:="_Vendor", ThisKey:="VendorID", OtherKey:="Id", IsForeignKey:=true)>  _
    Public Property Vendor() As Vendor
        Get
            Return Me._Vendor.Entity
        End Get
        Set
            Dim previousValue As Vendor = Me._Vendor.Entity
            If ((Object.Equals(previousValue, value)  _
                        = false)  _
                        OrElse (Me._Vendor.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If (previousValue Is Nothing = false) Then
                    Me._Vendor.Entity = Nothing
                    previousValue.VendorAddresses.Remove(Me)
                End If
                Me._Vendor.Entity = value
                If (value Is Nothing = false) Then
                    value.VendorAddresses.Add(Me)
                    Me._VendorID = value.Id
                Else
                    Me._VendorID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("Vendor")
            End If
        End Set
    End Property
    
    Public Event PropertyChanging As Global.System.ComponentModel.PropertyChangingEventHandler  Implements Global.System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler  Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
