Option Explicit On
Option Strict On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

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
