' Maps the dbo.ErrorLog table and the row shapes returned by several stored procedures to classes
' for LINQ to SQL. Each Column attribute names a private Storage field, so the runtime can read
' and write the backing field directly instead of going through the property setter. ErrorLog is
' the only class here with a Table attribute and the only one that raises change notifications.
' Each of its setters skips equal values, raises PropertyChanging, writes the field, then raises
' PropertyChanged with the property name. The result classes have plain guarded setters with no
' events and no table mapping, so they serve as row shapes filled from query results.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq
Imports System.Linq.Expressions
#If CODE_ANALYSIS Then
Imports System.Diagnostics.CodeAnalysis
#End If


<Table(Name:="dbo.ErrorLog"),  _
 Description("dbo.ErrorLog: Audit table tracking errors in the the AdventureWorks database that are caught by the CATCH block of a TRY...CATCH construct. Data is inserted by stored procedure dbo.uspLogError when it is executed from inside the CATCH block of a TRY...CATCH construct." & ChrW(13) & ChrW(10) & "Indexes:" & ChrW(13) & ChrW(10) & "PK_ErrorLog_ErrorLogID (ErrorLogID)")>  _
Partial Public Class ErrorLog
    Implements INotifyPropertyChanging, INotifyPropertyChanged
    
    ''' <summary>
    ''' One shared instance with an empty property name is reused for every PropertyChanging raise,
    ''' so no allocation happens per change, but listeners cannot tell from these args which
    ''' property is about to change.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    Private _Id As Integer
    
    Private _ErrorTime As Date
    
    Private _UserName As String
    
    Private _ErrorNumber As Integer
    
    ''' <summary>
    ''' Nullable because the severity, state and line columns are declared without NOT NULL; a new
    ''' instance holds Nothing here rather than 0.
    ''' </summary>
    Private _ErrorSeverity As System.Nullable(Of Integer)
    
    Private _ErrorState As System.Nullable(Of Integer)
    
    Private _ErrorProcedure As String
    
    Private _ErrorLine As System.Nullable(Of Integer)
    
    Private _ErrorMessage As String
    
    ''' <summary>
    ''' Primary key filled by the database identity: IsDbGenerated keeps LINQ to SQL from sending a
    ''' value on insert, and AutoSync.OnInsert reads the generated key back into _Id after the
    ''' insert, so a new ErrorLog reads 0 until it has been submitted.
    ''' </summary>
    <Column(Name:="ErrorLogID", Storage:="_Id", AutoSync:=AutoSync.OnInsert, DbType:="int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true),  _
     Description("dbo.ErrorLog.ErrorLogID: Primary key for ErrorLog records." & ChrW(13) & ChrW(10) & "PK_ErrorLog_ErrorLogID (ErrorLogID)")>  _
    Public Property Id() As Integer
        Get
            Return Me._Id
        End Get
        Set
            ' Writing the value already held is a no-op with no events, so a listener only ever
            ' sees real changes; for example, setting Id from 7 to 7 raises nothing, while 7 to 8
            ' raises both events.
            If ((Me._Id = value)  _
                        = false) Then
                ' PropertyChanging is raised before the field is written, so a listener still sees
                ' the old value at that moment; PropertyChanged follows only after the new value
                ' is stored.
                Me.SendPropertyChanging
                Me._Id = value
                Me.SendPropertyChanged("Id")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Also database-generated, but AutoSync.Always reads the value back after both inserts and
    ''' updates, so any value set in code is replaced by what the database holds after each submit.
    ''' </summary>
    <Column(Storage:="_ErrorTime", AutoSync:=AutoSync.Always, DbType:="datetime NOT NULL", IsDbGenerated:=true),  _
     Description("dbo.ErrorLog.ErrorTime: The date and time at which the error occurred.")>  _
    Public Property ErrorTime() As Date
        Get
            Return Me._ErrorTime
        End Get
        Set
            If ((Me._ErrorTime = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ErrorTime = value
                Me.SendPropertyChanged("ErrorTime")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' CanBeNull false matches the NOT NULL column, and the nvarchar(128) limit is not checked
    ''' here, so an over-long or Nothing value is only rejected when the row is written.
    ''' </summary>
    <Column(Storage:="_UserName", DbType:="nvarchar(128) NOT NULL", CanBeNull:=false),  _
     Description("dbo.ErrorLog.UserName: The user who executed the batch in which the error occurred.")>  _
    Public Property UserName() As String
        Get
            Return Me._UserName
        End Get
        Set
            ' Shared String.Equals accepts Nothing on either side: Nothing to Nothing counts as
            ' equal and raises no events, while Nothing to an empty string counts as a change,
            ' because the comparison is ordinal and treats Nothing and "" as different.
            If (String.Equals(Me._UserName, value) = false) Then
                Me.SendPropertyChanging
                Me._UserName = value
                Me.SendPropertyChanged("UserName")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Plain Integer for an int NOT NULL column, so the default 0 is stored unless a value is
    ''' assigned before submit.
    ''' </summary>
    <Column(Storage:="_ErrorNumber", DbType:="int NOT NULL"),  _
     Description("dbo.ErrorLog.ErrorNumber: The error number of the error that occurred.")>  _
    Public Property ErrorNumber() As Integer
        Get
            Return Me._ErrorNumber
        End Get
        Set
            If ((Me._ErrorNumber = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ErrorNumber = value
                Me.SendPropertyChanged("ErrorNumber")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Maps a nullable int column, so Nothing here is stored as NULL.
    ''' </summary>
    <Column(Storage:="_ErrorSeverity", DbType:="int"),  _
     Description("dbo.ErrorLog.ErrorSeverity: The severity of the error that occurred.")>  _
    Public Property ErrorSeverity() As System.Nullable(Of Integer)
        Get
            Return Me._ErrorSeverity
        End Get
        Set
            ' Nullable(Of Integer).Equals treats two empty values as equal and an empty value as
            ' unequal to any number, so Nothing to Nothing raises nothing, Nothing to 5 raises
            ' both events, and 5 to 5 raises nothing.
            If (Me._ErrorSeverity.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._ErrorSeverity = value
                Me.SendPropertyChanged("ErrorSeverity")
            End If
        End Set
    End Property
    
    <Column(Storage:="_ErrorState", DbType:="int"),  _
     Description("dbo.ErrorLog.ErrorState: The state number of the error that occurred.")>  _
    Public Property ErrorState() As System.Nullable(Of Integer)
        Get
            Return Me._ErrorState
        End Get
        Set
            If (Me._ErrorState.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._ErrorState = value
                Me.SendPropertyChanged("ErrorState")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Nullable nvarchar(126): Nothing is allowed and stored as NULL, unlike UserName and
    ''' ErrorMessage.
    ''' </summary>
    <Column(Storage:="_ErrorProcedure", DbType:="nvarchar(126)"),  _
     Description("dbo.ErrorLog.ErrorProcedure: The name of the stored procedure or trigger where the" &  _
        " error occurred.")>  _
    Public Property ErrorProcedure() As String
        Get
            Return Me._ErrorProcedure
        End Get
        Set
            If (String.Equals(Me._ErrorProcedure, value) = false) Then
                Me.SendPropertyChanging
                Me._ErrorProcedure = value
                Me.SendPropertyChanged("ErrorProcedure")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Uses the same nullable comparison as ErrorSeverity, so clearing an already empty line number
    ''' raises no events.
    ''' </summary>
    <Column(Storage:="_ErrorLine", DbType:="int"),  _
     Description("dbo.ErrorLog.ErrorLine: The line number at which the error occurred.")>  _
    Public Property ErrorLine() As System.Nullable(Of Integer)
        Get
            Return Me._ErrorLine
        End Get
        Set
            If (Me._ErrorLine.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._ErrorLine = value
                Me.SendPropertyChanged("ErrorLine")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Required column; the 4000-character limit exists only in the DbType text and is not enforced
    ''' by this setter.
    ''' </summary>
    <Column(Storage:="_ErrorMessage", DbType:="nvarchar(4000) NOT NULL", CanBeNull:=false),  _
     Description("dbo.ErrorLog.ErrorMessage: The message text of the error that occurred.")>  _
    Public Property ErrorMessage() As String
        Get
            Return Me._ErrorMessage
        End Get
        Set
            If (String.Equals(Me._ErrorMessage, value) = false) Then
                Me.SendPropertyChanging
                Me._ErrorMessage = value
                Me.SendPropertyChanged("ErrorMessage")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Both events are declared through the interfaces, so binding and change-tracking code that
    ''' works against INotifyPropertyChanging or INotifyPropertyChanged can subscribe without
    ''' knowing this type.
    ''' </summary>
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' Called by every ErrorLog setter just before its field is written; Overridable lets a partial
    ''' or derived class add work before each change.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        ' PropertyChangingEvent is the backing delegate field Visual Basic creates for the
        ' PropertyChanging event; it stays Nothing until a handler is attached, and the raise is
        ' skipped in that case.
        If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    ''' <summary>
    ''' Receives the exact property name text from each setter, so renaming a property without
    ''' updating that string would report the old name to listeners.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
                    = true) Then
            ' Unlike the changing notification, a new args object is built on every call so that
            ' it can carry the property name.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

Partial Public Class GetBillOfMaterialsResult
    
    ''' <summary>
    ''' Fields for a result row with no Table attribute and no change events; LINQ to SQL fills
    ''' these through the Storage names given on each Column attribute.
    ''' </summary>
    Private _ProductAssemblyID As System.Nullable(Of Integer)
    
    Private _ComponentID As System.Nullable(Of Integer)
    
    Private _ComponentDesc As String
    
    Private _TotalQuantity As System.Nullable(Of Decimal)
    
    Private _StandardCost As System.Nullable(Of Decimal)
    
    Private _ListPrice As System.Nullable(Of Decimal)
    
    Private _BOMLevel As System.Nullable(Of Short)
    
    Private _RecursionLevel As System.Nullable(Of Integer)
    
    ''' <summary>
    ''' Column here only maps a result column to a field for materializing rows; with no Table
    ''' attribute, these objects are not tracked for insert or update.
    ''' </summary>
    <Column(Storage:="_ProductAssemblyID", DbType:="int")>  _
    Public Property ProductAssemblyID() As System.Nullable(Of Integer)
        Get
            Return Me._ProductAssemblyID
        End Get
        Set
            ' The equality guard only avoids an unneeded assignment; no notification exists in
            ' this class, so setting an equal value and setting a different value cannot be told
            ' apart from outside.
            If (Me._ProductAssemblyID.Equals(value) = false) Then
                Me._ProductAssemblyID = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_ComponentID", DbType:="int")>  _
    Public Property ComponentID() As System.Nullable(Of Integer)
        Get
            Return Me._ComponentID
        End Get
        Set
            If (Me._ComponentID.Equals(value) = false) Then
                Me._ComponentID = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_ComponentDesc", DbType:="nvarchar(50)")>  _
    Public Property ComponentDesc() As String
        Get
            Return Me._ComponentDesc
        End Get
        Set
            If (String.Equals(Me._ComponentDesc, value) = false) Then
                Me._ComponentDesc = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' decimal(38,2) holds two digits after the point and fits in Decimal, so a quantity such as
    ''' 1.50 arrives as 1.5D with its value unchanged.
    ''' </summary>
    <Column(Storage:="_TotalQuantity", DbType:="decimal(38,2)")>  _
    Public Property TotalQuantity() As System.Nullable(Of Decimal)
        Get
            Return Me._TotalQuantity
        End Get
        Set
            If (Me._TotalQuantity.Equals(value) = false) Then
                Me._TotalQuantity = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' SQL money maps to Decimal here, the same as the decimal column above, so costs keep exact
    ''' decimal digits rather than binary floating point.
    ''' </summary>
    <Column(Storage:="_StandardCost", DbType:="money")>  _
    Public Property StandardCost() As System.Nullable(Of Decimal)
        Get
            Return Me._StandardCost
        End Get
        Set
            If (Me._StandardCost.Equals(value) = false) Then
                Me._StandardCost = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_ListPrice", DbType:="money")>  _
    Public Property ListPrice() As System.Nullable(Of Decimal)
        Get
            Return Me._ListPrice
        End Get
        Set
            If (Me._ListPrice.Equals(value) = false) Then
                Me._ListPrice = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' smallint maps to Short, so this is Nullable(Of Short) rather than Nullable(Of Integer) and
    ''' cannot hold values outside the Short range.
    ''' </summary>
    <Column(Storage:="_BOMLevel", DbType:="smallint")>  _
    Public Property BOMLevel() As System.Nullable(Of Short)
        Get
            Return Me._BOMLevel
        End Get
        Set
            If (Me._BOMLevel.Equals(value) = false) Then
                Me._BOMLevel = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Its comparison works like the other Nullable setters: Nothing equals Nothing, and Nothing
    ''' never equals a number.
    ''' </summary>
    <Column(Storage:="_RecursionLevel", DbType:="int")>  _
    Public Property RecursionLevel() As System.Nullable(Of Integer)
        Get
            Return Me._RecursionLevel
        End Get
        Set
            If (Me._RecursionLevel.Equals(value) = false) Then
                Me._RecursionLevel = value
            End If
        End Set
    End Property
End Class

'''<summary>
'''Represents the return type of the dbo.uspGetEmployeeManagers
'''stored procedure.
'''</summary>
Partial Public Class GetEmployeeManagersResult
    
    ''' <summary>
    ''' Same columns as GetManagerEmployeesResult, in a different order; mapping goes by column
    ''' name, not by position.
    ''' </summary>
    Private _RecursionLevel As System.Nullable(Of Integer)
    
    Private _EmployeeID As System.Nullable(Of Integer)
    
    Private _FirstName As String
    
    Private _LastName As String
    
    Private _ManagerID As System.Nullable(Of Integer)
    
    Private _ManagerFirstName As String
    
    Private _ManagerLastName As String
    
    ''' <summary>
    ''' A public parameterless constructor lets the runtime create an empty instance first and then
    ''' fill each field from the row.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
    
    <Column(Storage:="_RecursionLevel", DbType:="int")>  _
    Public Property RecursionLevel() As System.Nullable(Of Integer)
        Get
            Return Me._RecursionLevel
        End Get
        Set
            ' Nothing-to-Nothing and equal numbers skip the assignment; any other value replaces
            ' the field.
            If (Me._RecursionLevel.Equals(value) = false) Then
                Me._RecursionLevel = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_EmployeeID", DbType:="int")>  _
    Public Property EmployeeID() As System.Nullable(Of Integer)
        Get
            Return Me._EmployeeID
        End Get
        Set
            If (Me._EmployeeID.Equals(value) = false) Then
                Me._EmployeeID = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_FirstName", DbType:="nvarchar(50)")>  _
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
    
    <Column(Storage:="_LastName", DbType:="nvarchar(50)")>  _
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
    
    <Column(Storage:="_ManagerID", DbType:="int")>  _
    Public Property ManagerID() As System.Nullable(Of Integer)
        Get
            Return Me._ManagerID
        End Get
        Set
            If (Me._ManagerID.Equals(value) = false) Then
                Me._ManagerID = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Unlike FirstName and LastName, the manager name columns are marked NOT NULL with CanBeNull
    ''' false, so the mapping expects a value in every returned row.
    ''' </summary>
    <Column(Storage:="_ManagerFirstName", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false)>  _
    Public Property ManagerFirstName() As String
        Get
            Return Me._ManagerFirstName
        End Get
        Set
            If (String.Equals(Me._ManagerFirstName, value) = false) Then
                Me._ManagerFirstName = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_ManagerLastName", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false)>  _
    Public Property ManagerLastName() As String
        Get
            Return Me._ManagerLastName
        End Get
        Set
            If (String.Equals(Me._ManagerLastName, value) = false) Then
                Me._ManagerLastName = value
            End If
        End Set
    End Property
End Class

'''<summary>
'''Represents the return type of the dbo.uspGetManagerEmployees
'''stored procedure.
'''</summary>
Partial Public Class GetManagerEmployeesResult
    
    ''' <summary>
    ''' Fields mirror GetEmployeeManagersResult one for one; only their declared order differs.
    ''' </summary>
    Private _RecursionLevel As System.Nullable(Of Integer)
    
    Private _ManagerID As System.Nullable(Of Integer)
    
    Private _ManagerFirstName As String
    
    Private _ManagerLastName As String
    
    Private _EmployeeID As System.Nullable(Of Integer)
    
    Private _FirstName As String
    
    Private _LastName As String
    
    Public Sub New()
        MyBase.New
    End Sub
    
    <Column(Storage:="_RecursionLevel", DbType:="int")>  _
    Public Property RecursionLevel() As System.Nullable(Of Integer)
        Get
            Return Me._RecursionLevel
        End Get
        Set
            If (Me._RecursionLevel.Equals(value) = false) Then
                Me._RecursionLevel = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_ManagerID", DbType:="int")>  _
    Public Property ManagerID() As System.Nullable(Of Integer)
        Get
            Return Me._ManagerID
        End Get
        Set
            If (Me._ManagerID.Equals(value) = false) Then
                Me._ManagerID = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' CanBeNull false mirrors the NOT NULL type text, while the employee name columns further down
    ''' stay nullable.
    ''' </summary>
    <Column(Storage:="_ManagerFirstName", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false)>  _
    Public Property ManagerFirstName() As String
        Get
            Return Me._ManagerFirstName
        End Get
        Set
            If (String.Equals(Me._ManagerFirstName, value) = false) Then
                Me._ManagerFirstName = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_ManagerLastName", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false)>  _
    Public Property ManagerLastName() As String
        Get
            Return Me._ManagerLastName
        End Get
        Set
            If (String.Equals(Me._ManagerLastName, value) = false) Then
                Me._ManagerLastName = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_EmployeeID", DbType:="int")>  _
    Public Property EmployeeID() As System.Nullable(Of Integer)
        Get
            Return Me._EmployeeID
        End Get
        Set
            If (Me._EmployeeID.Equals(value) = false) Then
                Me._EmployeeID = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_FirstName", DbType:="nvarchar(50)")>  _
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
    
    <Column(Storage:="_LastName", DbType:="nvarchar(50)")>  _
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
End Class

'''<summary>
'''Represents the return type of the dbo.uspGetWhereUsedProductID
'''stored procedure.
'''</summary>
Partial Public Class GetWhereUsedProductIDResult
    
    ''' <summary>
    ''' Same eight columns and types as GetBillOfMaterialsResult, so one result row shape could be
    ''' converted to the other field by field.
    ''' </summary>
    Private _ProductAssemblyID As System.Nullable(Of Integer)
    
    Private _ComponentID As System.Nullable(Of Integer)
    
    Private _ComponentDesc As String
    
    Private _TotalQuantity As System.Nullable(Of Decimal)
    
    Private _StandardCost As System.Nullable(Of Decimal)
    
    Private _ListPrice As System.Nullable(Of Decimal)
    
    Private _BOMLevel As System.Nullable(Of Short)
    
    Private _RecursionLevel As System.Nullable(Of Integer)
    
    ''' <summary>
    ''' Parameterless constructor for the runtime to create empty rows before filling them.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
    
    <Column(Storage:="_ProductAssemblyID", DbType:="int")>  _
    Public Property ProductAssemblyID() As System.Nullable(Of Integer)
        Get
            Return Me._ProductAssemblyID
        End Get
        Set
            If (Me._ProductAssemblyID.Equals(value) = false) Then
                Me._ProductAssemblyID = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_ComponentID", DbType:="int")>  _
    Public Property ComponentID() As System.Nullable(Of Integer)
        Get
            Return Me._ComponentID
        End Get
        Set
            If (Me._ComponentID.Equals(value) = false) Then
                Me._ComponentID = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_ComponentDesc", DbType:="nvarchar(50)")>  _
    Public Property ComponentDesc() As String
        Get
            Return Me._ComponentDesc
        End Get
        Set
            If (String.Equals(Me._ComponentDesc, value) = false) Then
                Me._ComponentDesc = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Same decimal(38,2) to Nullable(Of Decimal) mapping as in GetBillOfMaterialsResult.
    ''' </summary>
    <Column(Storage:="_TotalQuantity", DbType:="decimal(38,2)")>  _
    Public Property TotalQuantity() As System.Nullable(Of Decimal)
        Get
            Return Me._TotalQuantity
        End Get
        Set
            If (Me._TotalQuantity.Equals(value) = false) Then
                Me._TotalQuantity = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_StandardCost", DbType:="money")>  _
    Public Property StandardCost() As System.Nullable(Of Decimal)
        Get
            Return Me._StandardCost
        End Get
        Set
            If (Me._StandardCost.Equals(value) = false) Then
                Me._StandardCost = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_ListPrice", DbType:="money")>  _
    Public Property ListPrice() As System.Nullable(Of Decimal)
        Get
            Return Me._ListPrice
        End Get
        Set
            If (Me._ListPrice.Equals(value) = false) Then
                Me._ListPrice = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' smallint mapped to Nullable(Of Short), matching BOMLevel in GetBillOfMaterialsResult.
    ''' </summary>
    <Column(Storage:="_BOMLevel", DbType:="smallint")>  _
    Public Property BOMLevel() As System.Nullable(Of Short)
        Get
            Return Me._BOMLevel
        End Get
        Set
            If (Me._BOMLevel.Equals(value) = false) Then
                Me._BOMLevel = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_RecursionLevel", DbType:="int")>  _
    Public Property RecursionLevel() As System.Nullable(Of Integer)
        Get
            Return Me._RecursionLevel
        End Get
        Set
            If (Me._RecursionLevel.Equals(value) = false) Then
                Me._RecursionLevel = value
            End If
        End Set
    End Property
End Class

'''<summary>
'''Represents the return type of the dbo.uspGetContactInformation
'''stored procedure.
'''</summary>
Partial Public Class GetContactInformationResult
    
    ''' <summary>
    ''' Plain Integer because the column is int NOT NULL; the other four fields are strings that may
    ''' be Nothing.
    ''' </summary>
    Private _ContactID As Integer
    
    Private _FirstName As String
    
    Private _LastName As String
    
    Private _JobTitle As String
    
    Private _ContactType As String
    
    ''' <summary>
    ''' Parameterless constructor used when the runtime creates each row before setting its fields.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' The only non-nullable numeric column in the result classes; a new instance holds 0 until a
    ''' row value is written.
    ''' </summary>
    <Column(Storage:="_ContactID", DbType:="int NOT NULL")>  _
    Public Property ContactID() As Integer
        Get
            Return Me._ContactID
        End Get
        Set
            ' Plain Integer equality, so 0 to 0 skips the write and any other pair assigns.
            If ((Me._ContactID = value)  _
                        = false) Then
                Me._ContactID = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_FirstName", DbType:="nvarchar(50)")>  _
    Public Property FirstName() As String
        Get
            Return Me._FirstName
        End Get
        Set
            ' String.Equals handles Nothing on either side, so clearing an already empty name does
            ' nothing.
            If (String.Equals(Me._FirstName, value) = false) Then
                Me._FirstName = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_LastName", DbType:="nvarchar(50)")>  _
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
    
    <Column(Storage:="_JobTitle", DbType:="nvarchar(50)")>  _
    Public Property JobTitle() As String
        Get
            Return Me._JobTitle
        End Get
        Set
            If (String.Equals(Me._JobTitle, value) = false) Then
                Me._JobTitle = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' nvarchar(50) without NOT NULL, so Nothing is a valid value here, as with JobTitle.
    ''' </summary>
    <Column(Storage:="_ContactType", DbType:="nvarchar(50)")>  _
    Public Property ContactType() As String
        Get
            Return Me._ContactType
        End Get
        Set
            If (String.Equals(Me._ContactType, value) = false) Then
                Me._ContactType = value
            End If
        End Set
    End Property
End Class
