' Maps each row of HumanResources.vEmployeeDepartmentHistory to a LINQ to SQL class with one
' property per column: the employee's ID and name parts, shift, department, group, and a start and
' end date. The class has no primary key and no change notification, so LINQ to SQL reads rows
' into it but does not track edits. Each setter only stores the value when it differs from the
' current one.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

'''<summary>HumanResources.vEmployeeDepartmentHistory: Returns employee name and current and previous departments.</summary>
<Table(Name:="HumanResources.vEmployeeDepartmentHistory"), Description("HumanResources.vEmployeeDepartmentHistory: Returns employee name and current and previous departments.")> _
Public Class vEmployeeDepartmentHistory
    
    ''' <summary>
    ''' Not marked as a key, so several rows sharing an EmployeeID become separate objects.
    ''' </summary>
    Private _EmployeeID As Integer
    
    Private _Title As String
    
    Private _FirstName As String
    
    Private _MiddleName As String
    
    Private _LastName As String
    
    Private _Suffix As String
    
    Private _Shift As String
    
    Private _Department As String
    
    Private _GroupName As String
    
    Private _StartDate As Date
    
    Private _EndDate As Global.System.Nullable(Of Date)
    
    ''' <summary>
    ''' Fields keep their defaults (StartDate at Date.MinValue, EndDate at Nothing) until a row
    ''' fills them.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
    
    <Column(Storage:="_EmployeeID", DbType:="int NOT NULL"), _
     Description("HumanResources.vEmployeeDepartmentHistory.EmployeeID")> _
    Public Property EmployeeID() As Integer
        Get
            Return Me._EmployeeID
        End Get
        Set
            ' Setting the same ID again leaves the field as it was.
            If ((Me._EmployeeID = value)  _
                        = false) Then
                Me._EmployeeID = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_Title", DbType:="nvarchar(8)"), _
     Description("HumanResources.vEmployeeDepartmentHistory.Title")> _
    Public Property Title() As String
        Get
            Return Me._Title
        End Get
        Set
            ' Ordinal String.Equals: Nothing over Nothing skips the write, while "Ms." over "MS."
            ' writes.
            If (String.Equals(Me._Title, value) = false) Then
                Me._Title = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_FirstName", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false), _
     Description("HumanResources.vEmployeeDepartmentHistory.FirstName")> _
    Public Property FirstName() As String
        Get
            Return Me._FirstName
        End Get
        Set
            If (String.Equals(Me._FirstName, value) = false) Then
                Me._FirstName = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_MiddleName", DbType:="nvarchar(50)"), _
     Description("HumanResources.vEmployeeDepartmentHistory.MiddleName")> _
    Public Property MiddleName() As String
        Get
            Return Me._MiddleName
        End Get
        Set
            If (String.Equals(Me._MiddleName, value) = false) Then
                Me._MiddleName = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_LastName", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false), _
     Description("HumanResources.vEmployeeDepartmentHistory.LastName")> _
    Public Property LastName() As String
        Get
            Return Me._LastName
        End Get
        Set
            If (String.Equals(Me._LastName, value) = false) Then
                Me._LastName = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_Suffix", DbType:="nvarchar(10)"), _
     Description("HumanResources.vEmployeeDepartmentHistory.Suffix")> _
    Public Property Suffix() As String
        Get
            Return Me._Suffix
        End Get
        Set
            If (String.Equals(Me._Suffix, value) = false) Then
                Me._Suffix = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Shift, Department and GroupName are all required nvarchar(50) columns. CanBeNull:=false
    ''' describes the database column, not what the setter accepts.
    ''' </summary>
    <Column(Storage:="_Shift", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false), _
     Description("HumanResources.vEmployeeDepartmentHistory.Shift")> _
    Public Property Shift() As String
        Get
            Return Me._Shift
        End Get
        Set
            If (String.Equals(Me._Shift, value) = false) Then
                Me._Shift = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_Department", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false), _
     Description("HumanResources.vEmployeeDepartmentHistory.Department")> _
    Public Property Department() As String
        Get
            Return Me._Department
        End Get
        Set
            If (String.Equals(Me._Department, value) = false) Then
                Me._Department = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_GroupName", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false), _
     Description("HumanResources.vEmployeeDepartmentHistory.GroupName")> _
    Public Property GroupName() As String
        Get
            Return Me._GroupName
        End Get
        Set
            If (String.Equals(Me._GroupName, value) = false) Then
                Me._GroupName = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_StartDate", DbType:="datetime NOT NULL"), _
     Description("HumanResources.vEmployeeDepartmentHistory.StartDate")> _
    Public Property StartDate() As Date
        Get
            Return Me._StartDate
        End Get
        Set
            ' StartDate is a non-nullable Date compared with =, which checks ticks only, so a
            ' value that differs just in Kind is not stored.
            If ((Me._StartDate = value)  _
                        = false) Then
                Me._StartDate = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_EndDate", DbType:="datetime"), _
     Description("HumanResources.vEmployeeDepartmentHistory.EndDate")> _
    Public Property EndDate() As Global.System.Nullable(Of Date)
        Get
            Return Me._EndDate
        End Get
        Set
            ' EndDate may be Nothing. Nullable.Equals treats Nothing over Nothing as equal but
            ' Nothing over any date as a change, and nothing here checks that EndDate falls after
            ' StartDate.
            If (Me._EndDate.Equals(value) = false) Then
                Me._EndDate = value
            End If
        End Set
    End Property
End Class
