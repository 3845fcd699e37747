Option Strict On
Option Explicit On

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="HumanResources.EmployeePayHistory")>  _
<Global.System.ComponentModel.DescriptionAttribute("HumanResources.EmployeePayHistory: Employee pay history." & _ 
    Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Indexes:"& _ 
    "" & _ 
    Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PK_EmployeePayHistory_EmployeeID_RateChangeDate (EmployeeID, Ra"& _ 
    "teChangeDate)")>  _
Public Class EmployeePayHistory
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Private _EmployeeID As Integer
    
    Private _RateChangeDate As Date
    
    Private _Rate As Decimal
    
    Private _PayFrequency As Byte
    
    Private _ModifiedDate As Date
    
    Private _Employee As System.Data.Linq.EntityRef(Of Employee)
    
    Public Sub New()
        MyBase.New
        Me._Employee = CType(Nothing,System.Data.Linq.EntityRef(Of Employee))
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EmployeeID", DbType:="int NOT NULL", IsPrimaryKey:=true),  _
     Global.System.ComponentModel.DescriptionAttribute("HumanResources.EmployeePayHistory.EmployeeID: Employee identification number. Foreign key"& _ 
        " to Employee.EmployeeID." & _ 
        "" & _ 
        Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PK_EmployeePay"& _ 
        "History_EmployeeID_RateChangeDate (EmployeeID, RateChangeDate"& _ 
        ")")>  _
    Public Property EmployeeID() As Integer
        Get
            Return Me._EmployeeID
        End Get
        Set
            If ((Me._EmployeeID = value)  _
                        = false) Then
                If Me._Employee.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._EmployeeID = value
                Me.SendPropertyChanged("EmployeeID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RateChangeDate", DbType:="datetime NOT NULL", IsPrimaryKey:=true),  _
     Global.System.ComponentModel.DescriptionAttribute("HumanResources.EmployeePayHistory.RateChangeDate: Date the change in pay is effective" & _ 
        "" & _ 
        Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PK_EmployeePayHistory_EmployeeID_RateChangeDate (Em"& _ 
        "ployeeID, RateChangeDate)")>  _
    Public Property RateChangeDate() As Date
        Get
            Return Me._RateChangeDate
        End Get
        Set
            If ((Me._RateChangeDate = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._RateChangeDate = value
                Me.SendPropertyChanged("RateChangeDate")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Rate", DbType:="money NOT NULL"),  _
     Global.System.ComponentModel.DescriptionAttribute("HumanResources.EmployeePayHistory.Rate: Salary hourly rate.")>  _
    Public Property Rate() As Decimal
        Get
            Return Me._Rate
        End Get
        Set
            If ((Me._Rate = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Rate = value
                Me.SendPropertyChanged("Rate")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PayFrequency", DbType:="tinyint NOT NULL"),  _
     Global.System.ComponentModel.DescriptionAttribute("HumanResources.EmployeePayHistory.PayFrequency: 1 = Salary received monthly, 2 = Salary "& _ 
        "received biweekly")>  _
    Public Property PayFrequency() As Byte
        Get
            Return Me._PayFrequency
        End Get
        Set
            If ((Me._PayFrequency = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._PayFrequency = value
                Me.SendPropertyChanged("PayFrequency")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true),  _
     Global.System.ComponentModel.DescriptionAttribute("HumanResources.EmployeePayHistory.ModifiedDate: Date and time the record was last update"& _ 
        "d.")>  _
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
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Employee_EmployeePayHistory", Storage:="_Employee", ThisKey:="EmployeeID", OtherKey:="Id", IsForeignKey:=true)>  _
    Public Property Employee() As Employee
        Get
            Return Me._Employee.Entity
        End Get
        Set
            Dim previousValue As Employee = Me._Employee.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Employee.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing) _
                            = false) Then
                    Me._Employee.Entity = Nothing
                    previousValue.EmployeePayHistories.Remove(Me)
                End If
                Me._Employee.Entity = value
                If ((value Is Nothing) _
                            = false) Then
                    value.EmployeePayHistories.Add(Me)
                    Me._EmployeeID = value.Id
                Else
                    Me._EmployeeID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("Employee")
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
