Option Strict On
Option Explicit On

Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Production.TransactionHistoryArchive"),  _
 Description("Production.TransactionHistoryArchive: Transactions for previous years." & _ 
        vbCrLf & "Indexes:" & _ 
        vbCrLf & "PK_TransactionHistoryArchive_TransactionID (TransactionID); " & _ 
        vbCrLf & "IX_TransactionHistoryArchive_ProductID (ProductID); " & _ 
        vbCrLf & "IX_TransactionHistoryArchive_ReferenceOrderID_ReferenceOrderLineID (ReferenceOrd" & _ 
        "erID, ReferenceOrderLineID)")>  _
Public Class TransactionHistoryArchive
    Implements INotifyPropertyChanging, INotifyPropertyChanged
    
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    Private _TransactionID As Integer

    Private _ProductID As Integer

    Private _ReferenceOrderID As Integer

    Private _ReferenceOrderLineID As Integer

    Private _TransactionDate As Date

    Private _TransactionType As Char

    Private _Quantity As Integer

    Private _ActualCost As Decimal

    Private _ModifiedDate As Date
    
    Public Sub New()
        MyBase.New
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TransactionID", DbType:="int NOT NULL", IsPrimaryKey:=true),  _
     Description("Production.TransactionHistoryArchive.TransactionID: Primary key for Transaction" & _ 
            "HistoryArchive records." & _ 
            vbCrLf & "PK_TransactionHistoryArchive_TransactionID (TransactionID)")>  _
    Public Property TransactionID() As Integer
        Get
            Return Me._TransactionID
        End Get
        Set
            If (Me._TransactionID <> value) Then
                Me.SendPropertyChanging
                Me._TransactionID = value
                Me.SendPropertyChanged("TransactionID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ProductID", DbType:="int NOT NULL"),  _
     Description("Production.TransactionHistoryArchive.ProductID: Product identification number. F" & _ 
            "oreign key to Product.ProductID." & _ 
            vbCrLf & "IX_TransactionHistoryArchive_ProductID (ProductID)")>  _
    Public Property ProductID() As Integer
        Get
            Return Me._ProductID
        End Get
        Set
            If (Me._ProductID <> value) Then
                Me.SendPropertyChanging
                Me._ProductID = value
                Me.SendPropertyChanged("ProductID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReferenceOrderID", DbType:="int NOT NULL"),  _
     Description("Production.TransactionHistoryArchive.ReferenceOrderID: Purchase order, sales or" & _ 
            "der, or work order identification number." & _ 
            vbCrLf & "IX_TransactionHistoryArchive_ReferenceOrderID_ReferenceOrderLineID (Referen" & _ 
            "ceOrderID, ReferenceOrderLineID)")>  _
    Public Property ReferenceOrderID() As Integer
        Get
            Return Me._ReferenceOrderID
        End Get
        Set
            If (Me._ReferenceOrderID <> value) Then
                Me.SendPropertyChanging
                Me._ReferenceOrderID = value
                Me.SendPropertyChanged("ReferenceOrderID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReferenceOrderLineID", DbType:="int NOT NULL"),  _
     Description("Production.TransactionHistoryArchive.ReferenceOrderLineID: Line number associat" & _ 
            "ed with the purchase order, sales order, or work order." & _ 
            vbCrLf & "IX_TransactionHistoryArchive_ReferenceOrderID_ReferenceOrderLineID (Referen" & _ 
            "ceOrderID, ReferenceOrderLineID)")>  _
    Public Property ReferenceOrderLineID() As Integer
        Get
            Return Me._ReferenceOrderLineID
        End Get
        Set
            If (Me._ReferenceOrderLineID <> value) Then
                Me.SendPropertyChanging
                Me._ReferenceOrderLineID = value
                Me.SendPropertyChanged("ReferenceOrderLineID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TransactionDate", AutoSync:=AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true),  _
     Description("Production.TransactionHistoryArchive.TransactionDate: Date and time of the trans" & _ 
            "action.")>  _
    Public Property TransactionDate() As Date
        Get
            Return Me._TransactionDate
        End Get
        Set
            If (Date.Compare(Me._TransactionDate, value) <> 0) Then
                Me.SendPropertyChanging
                Me._TransactionDate = value
                Me.SendPropertyChanged("TransactionDate")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TransactionType", DbType:="nchar(1) NOT NULL"),  _
     Description("Production.TransactionHistoryArchive.TransactionType: W = Work Order, S = Sales" & _ 
            " Order, P = Purchase Order")>  _
    Public Property TransactionType() As Char
        Get
            Return Me._TransactionType
        End Get
        Set
            If (Me._TransactionType <> value) Then
                Me.SendPropertyChanging
                Me._TransactionType = value
                Me.SendPropertyChanged("TransactionType")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Quantity", DbType:="int NOT NULL"),  _
     Description("Production.TransactionHistoryArchive.Quantity: Product quantity.")>  _
    Public Property Quantity() As Integer
        Get
            Return Me._Quantity
        End Get
        Set
            If (Me._Quantity <> value) Then
                Me.SendPropertyChanging
                Me._Quantity = value
                Me.SendPropertyChanged("Quantity")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ActualCost", DbType:="money NOT NULL"),  _
     Description("Production.TransactionHistoryArchive.ActualCost: Product cost.")>  _
    Public Property ActualCost() As Decimal
        Get
            Return Me._ActualCost
        End Get
        Set
            If (Decimal.Compare(Me._ActualCost, value) <> 0) Then
                Me.SendPropertyChanging
                Me._ActualCost = value
                Me.SendPropertyChanged("ActualCost")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true),  _
     Description("Production.TransactionHistoryArchive.ModifiedDate: Date and time the record was" & _ 
            " last updated.")>  _
    Public Property ModifiedDate() As Date
        Get
            Return Me._ModifiedDate
        End Get
        Set
            If (Date.Compare(Me._ModifiedDate, value) <> 0) Then
                Me.SendPropertyChanging
                Me._ModifiedDate = value
                Me.SendPropertyChanged("ModifiedDate")
            End If
        End Set
    End Property
    
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    
    Protected Overridable Sub SendPropertyChanging()
        If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanging(Me,emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
