Option Strict On
Option Explicit On

Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Purchasing.VendorContact"),  _
 System.ComponentModel.DescriptionAttribute("Purchasing.VendorContact: Cross-reference table mapping vendors and their employees."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Indexes:"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_VendorContact_VendorID_ContactID (VendorID, ContactID); "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"IX_VendorContact_ContactID (ContactID); "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"IX_VendorContact_C"& _ 
    "ontactTypeID (ContactTypeID)")>  _
Public Class VendorContact
    Implements Global.System.ComponentModel.INotifyPropertyChanging, Global.System.ComponentModel.INotifyPropertyChanged
    
    Private Shared emptyChangingEventArgs As Global.System.ComponentModel.PropertyChangingEventArgs = New Global.System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Private _VendorID As Integer
    
    Private _ContactID As Integer
    
    Private _ContactTypeID As Integer
    
    Private _ModifiedDate As Date
    
    Private _Contact As EntityRef(Of Contact)
    
    Private _ContactType As EntityRef(Of ContactType)
    
    Private _Vendor As EntityRef(Of Vendor)
    
    Public Sub New()
        MyBase.New
        Me._Contact = CType(Nothing,EntityRef(Of Contact))
        Me._ContactType = CType(Nothing,EntityRef(Of ContactType))
        Me._Vendor = CType(Nothing,EntityRef(Of Vendor))
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_VendorID", DbType:="int NOT NULL", IsPrimaryKey:=true),  _
     System.ComponentModel.DescriptionAttribute("Purchasing.VendorContact.VendorID: Primary key."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_VendorContact_VendorID_ContactID (VendorID, ContactID)")>  _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ContactID", DbType:="int NOT NULL", IsPrimaryKey:=true),  _
     System.ComponentModel.DescriptionAttribute("Purchasing.VendorContact.ContactID: Contact (Vendor employee) identification number. "& _ 
        "Foreign key to Contact.ContactID."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_VendorContact_Vend"& _ 
        "orID_ContactID (VendorID, ContactID); "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"IX_VendorConta"& _ 
        "ct_ContactID (ContactID)")>  _
    Public Property ContactID() As Integer
        Get
            Return Me._ContactID
        End Get
        Set
            If ((Me._ContactID = value)  _
                        = false) Then
                If Me._Contact.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._ContactID = value
                Me.SendPropertyChanged("ContactID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ContactTypeID", DbType:="int NOT NULL"),  _
     System.ComponentModel.DescriptionAttribute("Purchasing.VendorContact.ContactTypeID: Contact type such as sales manager, or sales a"& _ 
        "gent."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"IX_VendorContact_ContactTypeID (ContactTypeID)")>  _
    Public Property ContactTypeID() As Integer
        Get
            Return Me._ContactTypeID
        End Get
        Set
            If ((Me._ContactTypeID = value)  _
                        = false) Then
                If Me._ContactType.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._ContactTypeID = value
                Me.SendPropertyChanged("ContactTypeID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true),  _
     System.ComponentModel.DescriptionAttribute("Purchasing.VendorContact.ModifiedDate: Date and time the record was last updated.")>  _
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
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Contact_VendorContact", Storage:="_Contact", ThisKey:="ContactID", OtherKey:="Id", IsForeignKey:=true)>  _
    Public Property Contact() As Contact
        Get
            Return Me._Contact.Entity
        End Get
        Set
            Dim previousValue As Contact = Me._Contact.Entity
            If ((Object.Equals(previousValue, value)  _
                        = false)  _
                        OrElse (Me._Contact.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If (previousValue Is Nothing = false) Then
                    Me._Contact.Entity = Nothing
                    previousValue.VendorContacts.Remove(Me)
                End If
                Me._Contact.Entity = value
                If (value Is Nothing = false) Then
                    value.VendorContacts.Add(Me)
                    Me._ContactID = value.Id
                Else
                    Me._ContactID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("Contact")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="ContactType_VendorContact", Storage:="_ContactType", ThisKey:="ContactTypeID", OtherKey:="Id", IsForeignKey:=true)>  _
    Public Property ContactType() As ContactType
        Get
            Return Me._ContactType.Entity
        End Get
        Set
            Dim previousValue As ContactType = Me._ContactType.Entity
            If ((Object.Equals(previousValue, value)  _
                        = false)  _
                        OrElse (Me._ContactType.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If (previousValue Is Nothing = false) Then
                    Me._ContactType.Entity = Nothing
                    previousValue.VendorContacts.Remove(Me)
                End If
                Me._ContactType.Entity = value
                If (value Is Nothing = false) Then
                    value.VendorContacts.Add(Me)
                    Me._ContactTypeID = value.Id
                Else
                    Me._ContactTypeID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("ContactType")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Vendor_VendorContact", Storage:="_Vendor", ThisKey:="VendorID", OtherKey:="Id", IsForeignKey:=true)>  _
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
                    previousValue.VendorContacts.Remove(Me)
                End If
                Me._Vendor.Entity = value
                If (value Is Nothing = false) Then
                    value.VendorContacts.Add(Me)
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
