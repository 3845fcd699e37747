Option Strict On
Option Explicit On

<Global.System.ComponentModel.DescriptionAttribute("Sales.SalesPersonQuotaHistory: Sales performance tracking." & _ 
    Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Indexes:"& _ 
    "" & _ 
    Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PK_SalesPersonQuotaHistory_SalesPersonID_QuotaDate (SalesPersonID"& _ 
    ", QuotaDate); " & _ 
    Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "AK_SalesPersonQuota"& _ 
    "History_rowguid (rowguid)"),  _
 Global.System.Data.Linq.Mapping.TableAttribute(Name:="Sales.SalesPersonQuotaHistory")>  _
Public Class SalesPersonQuotaHistory
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Private _SalesPersonID As Integer
    
    Private _QuotaDate As Date
    
    Private _SalesQuota As Decimal
    
    Private _Rowguid As System.Guid
    
    Private _ModifiedDate As Date
    
    Private _SalesPerson As System.Data.Linq.EntityRef(Of SalesPerson)
    
    Public Sub New()
        MyBase.New
        Me._SalesPerson = CType(Nothing,System.Data.Linq.EntityRef(Of SalesPerson))
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SalesPersonID", DbType:="int NOT NULL", IsPrimaryKey:=true),  _
     Global.System.ComponentModel.DescriptionAttribute("Sales.SalesPersonQuotaHistory.SalesPersonID: Sales person identification number. Foreign "& _ 
        "key to SalesPerson.SalesPersonID." & _ 
        "" & _ 
        Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PK_SalesPerson"& _ 
        "QuotaHistory_SalesPersonID_QuotaDate (SalesPersonID, QuotaDate"& _ 
        ")")>  _
    Public Property SalesPersonID() As Integer
        Get
            Return Me._SalesPersonID
        End Get
        Set
            If ((Me._SalesPersonID = value)  _
                        = false) Then
                If Me._SalesPerson.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._SalesPersonID = value
                Me.SendPropertyChanged("SalesPersonID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_QuotaDate", DbType:="datetime NOT NULL", IsPrimaryKey:=true),  _
     Global.System.ComponentModel.DescriptionAttribute("Sales.SalesPersonQuotaHistory.QuotaDate: Sales quota date." & _ 
        "" & _ 
        Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PK_SalesPerson"& _ 
        "QuotaHistory_SalesPersonID_QuotaDate (SalesPersonID, QuotaDate"& _ 
        ")")>  _
    Public Property QuotaDate() As Date
        Get
            Return Me._QuotaDate
        End Get
        Set
            If ((Me._QuotaDate = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._QuotaDate = value
                Me.SendPropertyChanged("QuotaDate")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SalesQuota", DbType:="money NOT NULL"),  _
     Global.System.ComponentModel.DescriptionAttribute("Sales.SalesPersonQuotaHistory.SalesQuota: Sales quota amount.")>  _
    Public Property SalesQuota() As Decimal
        Get
            Return Me._SalesQuota
        End Get
        Set
            If ((Me._SalesQuota = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._SalesQuota = value
                Me.SendPropertyChanged("SalesQuota")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="rowguid", Storage:="_Rowguid", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="uniqueidentifier NOT NULL", IsDbGenerated:=true),  _
     Global.System.ComponentModel.DescriptionAttribute("Sales.SalesPersonQuotaHistory.rowguid: ROWGUIDCOL number uniquely identifying the record."& _ 
        " Used to support a merge replication sample." & _ 
        "" & _ 
        Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "AK_SalesPerson"& _ 
        "QuotaHistory_rowguid (rowguid)")>  _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true),  _
     Global.System.ComponentModel.DescriptionAttribute("Sales.SalesPersonQuotaHistory.ModifiedDate: Date and time the record was last updated.")>  _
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
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="SalesPerson_SalesPersonQuotaHistory", Storage:="_SalesPerson", ThisKey:="SalesPersonID", OtherKey:="Id", IsForeignKey:=true)>  _
    Public Property SalesPerson() As SalesPerson
        Get
            Return Me._SalesPerson.Entity
        End Get
        Set
            Dim previousValue As SalesPerson = Me._SalesPerson.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._SalesPerson.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing) _
                            = false) Then
                    Me._SalesPerson.Entity = Nothing
                    previousValue.SalesPersonQuotaHistories.Remove(Me)
                End If
                Me._SalesPerson.Entity = value
                If ((value Is Nothing) _
                            = false) Then
                    value.SalesPersonQuotaHistories.Add(Me)
                    Me._SalesPersonID = value.Id
                Else
                    Me._SalesPersonID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("SalesPerson")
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
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Me.PropertyChangedEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
