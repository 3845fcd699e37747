Option Explicit On
Option Strict On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping


<Global.System.ComponentModel.DescriptionAttribute("Production.ProductReview: Customer reviews of products they have purchased."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Indexes:"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_ProductReview_ProductReviewID (ProductReviewID); "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"IX_ProductReview_ProductID_Name (Comments, ProductID, ReviewerName)"),  _
 Global.System.Data.Linq.Mapping.TableAttribute(Name:="Production.ProductReview")>  _
Public Class ProductReview
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

Private _Id As Integer

Private _ProductID As Integer

Private _ReviewerName As String

Private _ReviewDate As System.DateTime

Private _EmailAddress As String

Private _Rating As Integer

Private _Comments As String

Private _ModifiedDate As System.DateTime

Private _Product As EntityRef(Of Product)

Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

Public Sub New()
MyBase.New
Me._Product = CType(Nothing, EntityRef(Of Product))
End Sub

    <Global.System.ComponentModel.DescriptionAttribute("Production.ProductReview.ProductReviewID: Primary key for ProductReview records."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_ProductReview_ProductReviewID (ProductReviewID)"),  _
     Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Id", AutoSync:=AutoSync.OnInsert, DbType:="int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, Name:="ProductReviewID")>  _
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
    
    <Global.System.ComponentModel.DescriptionAttribute("Production.ProductReview.ProductID: Product identification number. Foreign key to Produc"& _ 
        "t.ProductID."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"IX_ProductReview_ProductID_Name (Comments, ProductID, ReviewerName)"),  _
     Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ProductID", DbType:="int NOT NULL")>  _
    Public Property ProductID() As Integer
        Get
            Return Me._ProductID
        End Get
        Set
            If ((Me._ProductID = value)  _
                        = false) Then
                If Me._Product.HasLoadedOrAssignedValue Then
                    Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._ProductID = value
                Me.SendPropertyChanged("ProductID")
            End If
        End Set
    End Property
    
    <Global.System.ComponentModel.DescriptionAttribute("Production.ProductReview.ReviewerName: Name of the reviewer."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"IX_ProductReview_ProductID_Name (Comments, ProductID, ReviewerName)"),  _
     Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReviewerName", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false)>  _
    Public Property ReviewerName() As String
        Get
            Return Me._ReviewerName
        End Get
        Set
            If (String.Equals(Me._ReviewerName, value) = false) Then
                Me.SendPropertyChanging
                Me._ReviewerName = value
                Me.SendPropertyChanged("ReviewerName")
            End If
        End Set
    End Property
    
    <Global.System.ComponentModel.DescriptionAttribute("Production.ProductReview.ReviewDate: Date review was submitted."),  _
     Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReviewDate", AutoSync:=AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true)>  _
    Public Property ReviewDate() As System.DateTime
        Get
            Return Me._ReviewDate
        End Get
        Set
            If ((Me._ReviewDate = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ReviewDate = value
                Me.SendPropertyChanged("ReviewDate")
            End If
        End Set
    End Property
    
    <Global.System.ComponentModel.DescriptionAttribute("Production.ProductReview.EmailAddress: Reviewer's e-mail address."),  _
     Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EmailAddress", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false)>  _
    Public Property EmailAddress() As String
        Get
            Return Me._EmailAddress
        End Get
        Set
            If (String.Equals(Me._EmailAddress, value) = false) Then
                Me.SendPropertyChanging
                Me._EmailAddress = value
                Me.SendPropertyChanged("EmailAddress")
            End If
        End Set
    End Property
    
    <Global.System.ComponentModel.DescriptionAttribute("Production.ProductReview.Rating: Product rating given by the reviewer. Scale is 1 to 5 "& _ 
        "with 5 as the highest rating."),  _
     Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Rating", DbType:="int NOT NULL")>  _
    Public Property Rating() As Integer
        Get
            Return Me._Rating
        End Get
        Set
            If ((Me._Rating = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Rating = value
                Me.SendPropertyChanged("Rating")
            End If
        End Set
    End Property
    
    <Global.System.ComponentModel.DescriptionAttribute("Production.ProductReview.Comments: Reviewer's comments"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"IX_ProductReview_ProductID_Name (Comments, ProductID, ReviewerName)"),  _
     Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Comments", DbType:="nvarchar(3850)")>  _
    Public Property Comments() As String
        Get
            Return Me._Comments
        End Get
        Set
            If (String.Equals(Me._Comments, value) = false) Then
                Me.SendPropertyChanging
                Me._Comments = value
                Me.SendPropertyChanged("Comments")
            End If
        End Set
    End Property
    
    <Global.System.ComponentModel.DescriptionAttribute("Production.ProductReview.ModifiedDate: Date and time the record was last updated."),  _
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
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Product_ProductReview", Storage:="_Product", ThisKey:="ProductID", OtherKey:="Id", IsForeignKey:=true)>  _
    Public Property Product() As Product
        Get
            Return Me._Product.Entity
        End Get
        Set
            Dim previousValue As Product = Me._Product.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Product.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing)  _
                            = false) Then
                    Me._Product.Entity = Nothing
                    previousValue.ProductReviews.Remove(Me)
                End If
                Me._Product.Entity = value
                If ((value Is Nothing)  _
                            = false) Then
                    value.ProductReviews.Add(Me)
                    Me._ProductID = value.Id
                Else
                    Me._ProductID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("Product")
            End If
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
End Class


'''<summary>
'''Production.TransactionHistory: Record of each purchase order, sales order, or work order transaction year to date.
'''Indexes:
'''PK_TransactionHistory_TransactionID (TransactionID); 
'''IX_TransactionHistory_ProductID (ProductID); 
'''IX_TransactionHistory_ReferenceOrderID_ReferenceOrderLineID (ReferenceOrderID, ReferenceOrderLineID)
'''</summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Production.TransactionHistory"),  _
 Global.System.ComponentModel.DescriptionAttribute("Production.TransactionHistory: Record of each purchase order, sales order, or work order "& _ 
    "transaction year to date."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Indexes:"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_TransactionHistory_TransactionID (TransactionID); "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"IX_TransactionHistory_ProductID (ProductID); "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"IX_TransactionHistory_ReferenceOrderID_ReferenceO"& _ 
    "rderLineID (ReferenceOrderID, ReferenceOrderLineID)")>  _
Public Class TransactionHistory
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

Private _TransactionID As Integer

Private _ProductID As Integer

Private _ReferenceOrderID As Integer

Private _ReferenceOrderLineID As Integer

Private _TransactionDate As System.DateTime

Private _TransactionType As Char

Private _Quantity As Integer

Private _ActualCost As Decimal

Private _ModifiedDate As System.DateTime

Private _Product As EntityRef(Of Product)

Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

Public Sub New()
MyBase.New
Me._Product = CType(Nothing, EntityRef(Of Product))
End Sub

    <Global.System.ComponentModel.DescriptionAttribute("Production.TransactionHistory.TransactionID: Primary key for TransactionHistory reco"& _ 
        "rds."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"PK_TransactionHistory_TransactionID (TransactionID)"),  _
     Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TransactionID", AutoSync:=AutoSync.OnInsert, DbType:="int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true)>  _
    Public Property TransactionID() As Integer
        Get
            Return Me._TransactionID
        End Get
        Set
            If ((Me._TransactionID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._TransactionID = value
                Me.SendPropertyChanged("TransactionID")
            End If
        End Set
    End Property
    
    <Global.System.ComponentModel.DescriptionAttribute("Production.TransactionHistory.ProductID: Product identification number. Foreign key t"& _ 
        "o Product.ProductID."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"IX_TransactionHistory_ProductID (ProductID)"),  _
     Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ProductID", DbType:="int NOT NULL")>  _
    Public Property ProductID() As Integer
        Get
            Return Me._ProductID
        End Get
        Set
            If ((Me._ProductID = value)  _
                        = false) Then
                If Me._Product.HasLoadedOrAssignedValue Then
                    Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._ProductID = value
                Me.SendPropertyChanged("ProductID")
            End If
        End Set
    End Property
    
    <Global.System.ComponentModel.DescriptionAttribute("Production.TransactionHistory.ReferenceOrderID: Purchase order, sales order, or work o"& _ 
        "rder identification number."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"IX_TransactionHistory_ReferenceOrderID_ReferenceOrderLineID (ReferenceOrderID, ReferenceOrderLineID)"),  _
     Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReferenceOrderID", DbType:="int NOT NULL")>  _
    Public Property ReferenceOrderID() As Integer
        Get
            Return Me._ReferenceOrderID
        End Get
        Set
            If ((Me._ReferenceOrderID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ReferenceOrderID = value
                Me.SendPropertyChanged("ReferenceOrderID")
            End If
        End Set
    End Property
    
    <Global.System.ComponentModel.DescriptionAttribute("Production.TransactionHistory.ReferenceOrderLineID: Line number associated with the pu"& _ 
        "rchase order, sales order, or work order."&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"IX_TransactionHistory_ReferenceOrderID_ReferenceOrderLineID (ReferenceOrderID, ReferenceOrderLineID)"),  _
     Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReferenceOrderLineID", DbType:="int NOT NULL")>  _
    Public Property ReferenceOrderLineID() As Integer
        Get
            Return Me._ReferenceOrderLineID
        End Get
        Set
            If ((Me._ReferenceOrderLineID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ReferenceOrderLineID = value
                Me.SendPropertyChanged("ReferenceOrderLineID")
            End If
        End Set
    End Property
    
    <Global.System.ComponentModel.DescriptionAttribute("Production.TransactionHistory.TransactionDate: Date and time of the transaction."),  _
     Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TransactionDate", AutoSync:=AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true)>  _
    Public Property TransactionDate() As System.DateTime
        Get
            Return Me._TransactionDate
        End Get
        Set
            If ((Me._TransactionDate = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._TransactionDate = value
                Me.SendPropertyChanged("TransactionDate")
            End If
        End Set
    End Property
    
    <Global.System.ComponentModel.DescriptionAttribute("Production.TransactionHistory.TransactionType: W = WorkOrder, S = SalesOrder, P = Purc"& _ 
        "haseOrder"),  _
     Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TransactionType", DbType:="nchar(1) NOT NULL")>  _
    Public Property TransactionType() As Char
        Get
            Return Me._TransactionType
        End Get
        Set
            If ((Me._TransactionType = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._TransactionType = value
                Me.SendPropertyChanged("TransactionType")
            End If
        End Set
    End Property
    
    <Global.System.ComponentModel.DescriptionAttribute("Production.TransactionHistory.Quantity: Product quantity."),  _
     Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Quantity", DbType:="int NOT NULL")>  _
    Public Property Quantity() As Integer
        Get
            Return Me._Quantity
        End Get
        Set
            If ((Me._Quantity = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Quantity = value
                Me.SendPropertyChanged("Quantity")
            End If
        End Set
    End Property
    
    <Global.System.ComponentModel.DescriptionAttribute("Production.TransactionHistory.ActualCost: Product cost."),  _
     Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ActualCost", DbType:="money NOT NULL")>  _
    Public Property ActualCost() As Decimal
        Get
            Return Me._ActualCost
        End Get
        Set
            If ((Me._ActualCost = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ActualCost = value
                Me.SendPropertyChanged("ActualCost")
            End If
        End Set
    End Property
    
    <Global.System.ComponentModel.DescriptionAttribute("Production.TransactionHistory.ModifiedDate: Date and time the record was last updated."),  _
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
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Product_TransactionHistory", Storage:="_Product", ThisKey:="ProductID", OtherKey:="Id", IsForeignKey:=true)>  _
    Public Property Product() As Product
        Get
            Return Me._Product.Entity
        End Get
        Set
            Dim previousValue As Product = Me._Product.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Product.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing)  _
                            = false) Then
                    Me._Product.Entity = Nothing
                    previousValue.TransactionHistories.Remove(Me)
                End If
                Me._Product.Entity = value
                If ((value Is Nothing)  _
                            = false) Then
                    value.TransactionHistories.Add(Me)
                    Me._ProductID = value.Id
                Else
                    Me._ProductID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("Product")
            End If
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
End Class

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
