Option Strict On
Option Explicit On

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="HumanResources.EmployeeDepartmentHistory")>  _
<Global.System.ComponentModel.DescriptionAttribute("HumanResources.EmployeeDepartmentHistory: Employee department transfers." & _ 
    Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Indexes:" & _ 
    Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PK_EmployeeDepartmentHistory_EmployeeID_StartDate_DepartmentID (EmployeeID" & _ 
    ", StartDate, DepartmentID, ShiftID); " & _ 
    Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "IX_"& _ 
    "EmployeeDepartmentHistory_DepartmentID (DepartmentID); " & _ 
    Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "IX"& _ 
    "_EmployeeDepartmentHistory_ShiftID (ShiftID)")>  _
Public Class EmployeeDepartmentHistory
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Private _EmployeeID As Integer
    
    Private _DepartmentID As Short
    
    Private _ShiftID As Byte
    
    Private _StartDate As Date
    
    Private _EndDate As System.Nullable(Of Date)
    
    Private _ModifiedDate As Date
    
    Private _Department As System.Data.Linq.EntityRef(Of Department)
    
    Private _Employee As System.Data.Linq.EntityRef(Of Employee)
    
    Private _Shift As System.Data.Linq.EntityRef(Of Shift)
    
    Public Sub New()
        MyBase.New
        Me._Department = CType(Nothing,System.Data.Linq.EntityRef(Of Department))
        Me._Employee = CType(Nothing,System.Data.Linq.EntityRef(Of Employee))
        Me._Shift = CType(Nothing,System.Data.Linq.EntityRef(Of Shift))
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EmployeeID", DbType:="int NOT NULL", IsPrimaryKey:=true),  _
     Global.System.ComponentModel.DescriptionAttribute("HumanResources.EmployeeDepartmentHistory.EmployeeID: Employee identification number. Forei"& _ 
        "gn key to Employee.EmployeeID." & _ 
        "" & _ 
        Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PK_EmployeeDepartmentHistory_EmployeeID_StartDate_DepartmentID"& _ 
        " (EmployeeID, StartDate, DepartmentID, ShiftID)")>  _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DepartmentID", DbType:="smallint NOT NULL", IsPrimaryKey:=true),  _
     Global.System.ComponentModel.DescriptionAttribute("HumanResources.EmployeeDepartmentHistory.DepartmentID: Department in which the employee w"& _ 
        "orked including currently. Foreign key to Department.Department"& _ 
        "ID." & _ 
        Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PK_Employe"& _ 
        "eDepartmentHistory_EmployeeID_StartDate_DepartmentID (Employee"& _ 
        "ID, StartDate, DepartmentID, ShiftID); " & _ 
        Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "IX_Emplo"& _ 
        "yeeDepartmentHistory_DepartmentID (DepartmentID)")>  _
    Public Property DepartmentID() As Short
        Get
            Return Me._DepartmentID
        End Get
        Set
            If ((Me._DepartmentID = value)  _
                        = false) Then
                If Me._Department.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._DepartmentID = value
                Me.SendPropertyChanged("DepartmentID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ShiftID", DbType:="tinyint NOT NULL", IsPrimaryKey:=true),  _
     Global.System.ComponentModel.DescriptionAttribute("HumanResources.EmployeeDepartmentHistory.ShiftID: Identifies which 8-hour shift the empl"& _ 
        "oyee works. Foreign key to Shift.Shift.ID." & _ 
        "" & _ 
        Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PK_Emplo"& _ 
        "yeeDepartmentHistory_EmployeeID_StartDate_DepartmentID (Emplo"& _ 
        "yeeID, StartDate, DepartmentID, ShiftID); " & _ 
        Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "IX_Emplo"& _ 
        "yeeDepartmentHistory_ShiftID (ShiftID)")>  _
    Public Property ShiftID() As Byte
        Get
            Return Me._ShiftID
        End Get
        Set
            If ((Me._ShiftID = value)  _
                        = false) Then
                If Me._Shift.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._ShiftID = value
                Me.SendPropertyChanged("ShiftID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_StartDate", DbType:="datetime NOT NULL", IsPrimaryKey:=true),  _
     Global.System.ComponentModel.DescriptionAttribute("HumanResources.EmployeeDepartmentHistory.StartDate: Date the employee started work in the"& _ 
        " department." & _ 
        "" & _ 
        Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PK_EmployeeDepartment"& _ 
        "History_EmployeeID_StartDate_DepartmentID (EmployeeID, StartD"& _ 
        "ate, DepartmentID, ShiftID)")>  _
    Public Property StartDate() As Date
        Get
            Return Me._StartDate
        End Get
        Set
            If ((Me._StartDate = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._StartDate = value
                Me.SendPropertyChanged("StartDate")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EndDate", DbType:="datetime"),  _
     Global.System.ComponentModel.DescriptionAttribute("HumanResources.EmployeeDepartmentHistory.EndDate: Date the employee left the department."& _ 
        " NULL = Current department.")>  _
    Public Property EndDate() As System.Nullable(Of Date)
        Get
            Return Me._EndDate
        End Get
        Set
            If (Me._EndDate.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._EndDate = value
                Me.SendPropertyChanged("EndDate")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ModifiedDate", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true),  _
     Global.System.ComponentModel.DescriptionAttribute("HumanResources.EmployeeDepartmentHistory.ModifiedDate: Date and time the record was last "& _ 
        "updated.")>  _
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
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Department_EmployeeDepartmentHistory", Storage:="_Department", ThisKey:="DepartmentID", OtherKey:="Id", IsForeignKey:=true)>  _
    Public Property Department() As Department
        Get
            Return Me._Department.Entity
        End Get
        Set
            Dim previousValue As Department = Me._Department.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Department.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing) _
                            = false) Then
                    Me._Department.Entity = Nothing
                    previousValue.EmployeeDepartmentHistories.Remove(Me)
                End If
                Me._Department.Entity = value
                If ((value Is Nothing) _
                            = false) Then
                    value.EmployeeDepartmentHistories.Add(Me)
                    Me._DepartmentID = value.Id
                Else
                    Me._DepartmentID = CType(Nothing,Short)
                End If
                Me.SendPropertyChanged("Department")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Employee_EmployeeDepartmentHistory", Storage:="_Employee", ThisKey:="EmployeeID", OtherKey:="Id", IsForeignKey:=true)>  _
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
                    previousValue.EmployeeDepartmentHistories.Remove(Me)
                End If
                Me._Employee.Entity = value
                If ((value Is Nothing) _
                            = false) Then
                    value.EmployeeDepartmentHistories.Add(Me)
                    Me._EmployeeID = value.Id
                Else
                    Me._EmployeeID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("Employee")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Shift_EmployeeDepartmentHistory", Storage:="_Shift", ThisKey:="ShiftID", OtherKey:="Id", IsForeignKey:=true)>  _
    Public Property Shift() As Shift
        Get
            Return Me._Shift.Entity
        End Get
        Set
            Dim previousValue As Shift = Me._Shift.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Shift.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing) _
                            = false) Then
                    Me._Shift.Entity = Nothing
                    previousValue.EmployeeDepartmentHistories.Remove(Me)
                End If
                Me._Shift.Entity = value
                If ((value Is Nothing) _
                            = false) Then
                    value.EmployeeDepartmentHistories.Add(Me)
                    Me._ShiftID = value.Id
                Else
                    Me._ShiftID = CType(Nothing,Byte)
                End If
                Me.SendPropertyChanged("Shift")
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
