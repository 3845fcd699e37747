' Maps rows of Sales.vIndividualCustomer and Sales.vIndividualDemographics to two LINQ to SQL
' classes. The first holds a customer's name, contact and address columns plus an xml demographics
' column. The second holds individual demographic values as typed, mostly nullable columns.
' Neither class raises change notifications or marks a primary key, so LINQ to SQL can read rows
' into them but has no key to identify a row for update or delete. Each setter only stores the
' value, skipping the write when it equals the current one. Value types compare with =, strings
' with String.Equals, nullable columns with Nullable.Equals, and the xml column with
' Object.Equals.
#Region "Imports"
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
#End Region

#Region "Sales.vIndividualCustomer"
'''<summary>Sales.vIndividualCustomer: Individual customers (names and addresses) that purchase Adventure Works Cycles products online.</summary>
<Table(Name:="Sales.vIndividualCustomer"), Description("Sales.vIndividualCustomer: Individual customers (names and addresses) that purchase Adventure Works Cycles products online.")> _
Public Class vIndividualCustomer
    
    ''' <summary>
    ''' CustomerID is plain data here, not a key, so two rows with the same value become separate
    ''' objects instead of being merged into one instance.
    ''' </summary>
    Private _CustomerID As Integer
    
    Private _Title As String
    
    Private _FirstName As String
    
    Private _MiddleName As String
    
    Private _LastName As String
    
    Private _Suffix As String
    
    Private _Phone As String
    
    Private _EmailAddress As String
    
    Private _EmailPromotion As Integer
    
    Private _AddressType As String
    
    Private _AddressLine1 As String
    
    Private _AddressLine2 As String
    
    Private _City As String
    
    Private _StateProvinceName As String
    
    Private _PostalCode As String
    
    Private _CountryRegionName As String
    
    ''' <summary>
    ''' Holds the xml column as an XElement, or Nothing when the row's column is NULL.
    ''' </summary>
    Private _Demographics As XElement
    
    ''' <summary>
    ''' Only the base constructor runs, so every field keeps its type default (0 for integers,
    ''' Nothing for strings and the XElement) until LINQ to SQL fills it from a row.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
    
    <Column(Storage:="_CustomerID", DbType:="int NOT NULL"), _
     Description("Sales.vIndividualCustomer.CustomerID")> _
    Public Property CustomerID() As Integer
        Get
            Return Me._CustomerID
        End Get
        Set
            ' With no events on this class, the equality check only avoids a redundant write.
            ' Setting 42 over 42 leaves the field untouched, and the end state is the same either
            ' way.
            If ((Me._CustomerID = value)  _
                        = false) Then
                Me._CustomerID = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' The 8-character limit exists only in the column mapping. The setter accepts a string of any
    ''' length.
    ''' </summary>
    <Column(Storage:="_Title", DbType:="nvarchar(8)"), _
     Description("Sales.vIndividualCustomer.Title")> _
    Public Property Title() As String
        Get
            Return Me._Title
        End Get
        Set
            ' String.Equals is ordinal and null-aware: Nothing over Nothing skips the write, while
            ' "Mr." over "mr." is treated as a change.
            If (String.Equals(Me._Title, value) = false) Then
                Me._Title = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' CanBeNull:=false describes the column as never NULL. The property itself still accepts
    ''' Nothing in memory.
    ''' </summary>
    <Column(Storage:="_FirstName", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false), _
     Description("Sales.vIndividualCustomer.FirstName")> _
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
    
    ''' <summary>
    ''' Optional columns such as MiddleName leave CanBeNull at its default, which allows Nothing for
    ''' a string, and that is how a NULL from the view arrives.
    ''' </summary>
    <Column(Storage:="_MiddleName", DbType:="nvarchar(50)"), _
     Description("Sales.vIndividualCustomer.MiddleName")> _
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
     Description("Sales.vIndividualCustomer.LastName")> _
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
     Description("Sales.vIndividualCustomer.Suffix")> _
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
    
    <Column(Storage:="_Phone", DbType:="nvarchar(25)"), _
     Description("Sales.vIndividualCustomer.Phone")> _
    Public Property Phone() As String
        Get
            Return Me._Phone
        End Get
        Set
            If (String.Equals(Me._Phone, value) = false) Then
                Me._Phone = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_EmailAddress", DbType:="nvarchar(50)"), _
     Description("Sales.vIndividualCustomer.EmailAddress")> _
    Public Property EmailAddress() As String
        Get
            Return Me._EmailAddress
        End Get
        Set
            If (String.Equals(Me._EmailAddress, value) = false) Then
                Me._EmailAddress = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' A non-nullable Integer, so every row supplies a number. This class does not interpret it.
    ''' </summary>
    <Column(Storage:="_EmailPromotion", DbType:="int NOT NULL"), _
     Description("Sales.vIndividualCustomer.EmailPromotion")> _
    Public Property EmailPromotion() As Integer
        Get
            Return Me._EmailPromotion
        End Get
        Set
            If ((Me._EmailPromotion = value)  _
                        = false) Then
                Me._EmailPromotion = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_AddressType", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false), _
     Description("Sales.vIndividualCustomer.AddressType")> _
    Public Property AddressType() As String
        Get
            Return Me._AddressType
        End Get
        Set
            If (String.Equals(Me._AddressType, value) = false) Then
                Me._AddressType = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' AddressLine1 is required, while AddressLine2 further down is optional. Both share the
    ''' 60-character mapping and the same setter logic.
    ''' </summary>
    <Column(Storage:="_AddressLine1", DbType:="nvarchar(60) NOT NULL", CanBeNull:=false), _
     Description("Sales.vIndividualCustomer.AddressLine1")> _
    Public Property AddressLine1() As String
        Get
            Return Me._AddressLine1
        End Get
        Set
            If (String.Equals(Me._AddressLine1, value) = false) Then
                Me._AddressLine1 = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_AddressLine2", DbType:="nvarchar(60)"), _
     Description("Sales.vIndividualCustomer.AddressLine2")> _
    Public Property AddressLine2() As String
        Get
            Return Me._AddressLine2
        End Get
        Set
            If (String.Equals(Me._AddressLine2, value) = false) Then
                Me._AddressLine2 = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_City", DbType:="nvarchar(30) NOT NULL", CanBeNull:=false), _
     Description("Sales.vIndividualCustomer.City")> _
    Public Property City() As String
        Get
            Return Me._City
        End Get
        Set
            If (String.Equals(Me._City, value) = false) Then
                Me._City = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_StateProvinceName", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false), _
     Description("Sales.vIndividualCustomer.StateProvinceName")> _
    Public Property StateProvinceName() As String
        Get
            Return Me._StateProvinceName
        End Get
        Set
            If (String.Equals(Me._StateProvinceName, value) = false) Then
                Me._StateProvinceName = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Kept as text of up to 15 characters, so leading zeros and letters pass through unchanged.
    ''' </summary>
    <Column(Storage:="_PostalCode", DbType:="nvarchar(15) NOT NULL", CanBeNull:=false), _
     Description("Sales.vIndividualCustomer.PostalCode")> _
    Public Property PostalCode() As String
        Get
            Return Me._PostalCode
        End Get
        Set
            If (String.Equals(Me._PostalCode, value) = false) Then
                Me._PostalCode = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_CountryRegionName", DbType:="nvarchar(50) NOT NULL", CanBeNull:=false), _
     Description("Sales.vIndividualCustomer.CountryRegionName")> _
    Public Property CountryRegionName() As String
        Get
            Return Me._CountryRegionName
        End Get
        Set
            If (String.Equals(Me._CountryRegionName, value) = false) Then
                Me._CountryRegionName = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' UpdateCheck.Never keeps this column out of the concurrency comparison LINQ to SQL builds,
    ''' because xml values cannot be compared for equality in SQL.
    ''' </summary>
    <Column(Storage:="_Demographics", DbType:="xml", UpdateCheck:=UpdateCheck.Never), _
     Description("Sales.vIndividualCustomer.Demographics")> _
    Public Property Demographics() As XElement
        Get
            Return Me._Demographics
        End Get
        Set
            ' XElement does not override Equals, so Object.Equals compares references. A different
            ' element with identical content still replaces the field, and only the same instance,
            ' or Nothing over Nothing, is skipped.
            If (Object.Equals(Me._Demographics, value) = false) Then
                Me._Demographics = value
            End If
        End Set
    End Property
End Class
#End Region

#Region "Sales.vIndividualDemographics"
'''<summary>Sales.vIndividualDemographics: Displays the content from each element in the xml column Demographics for each customer in the Sales.Individual table.</summary>
<Table(Name:="Sales.vIndividualDemographics"), Description("Sales.vIndividualDemographics: Displays the content from each element in the xml column Demographics for each customer in the Sales.Individual table.")> _
Public Class vIndividualDemographic
    
    ''' <summary>
    ''' In the second class, CustomerID is the only non-nullable value column. Every other value
    ''' type is wrapped in Nullable, so a NULL maps to Nothing instead of a default such as 0.
    ''' </summary>
    Private _CustomerID As Integer
    
    ''' <summary>
    ''' A money column read as Decimal?. Nothing means the row held NULL, which is distinct from a
    ''' total of 0.
    ''' </summary>
    Private _TotalPurchaseYTD As Global.System.Nullable(Of Decimal)
    
    Private _DateFirstPurchase As Global.System.Nullable(Of Date)
    
    Private _BirthDate As Global.System.Nullable(Of Date)
    
    Private _MaritalStatus As String
    
    Private _YearlyIncome As String
    
    Private _Gender As String
    
    Private _TotalChildren As Global.System.Nullable(Of Integer)
    
    Private _NumberChildrenAtHome As Global.System.Nullable(Of Integer)
    
    Private _Education As String
    
    Private _Occupation As String
    
    Private _HomeOwnerFlag As Global.System.Nullable(Of Boolean)
    
    Private _NumberCarsOwned As Global.System.Nullable(Of Integer)
    
    Public Sub New()
        MyBase.New
    End Sub
    
    <Column(Storage:="_CustomerID", DbType:="int NOT NULL"), _
     Description("Sales.vIndividualDemographics.CustomerID")> _
    Public Property CustomerID() As Integer
        Get
            Return Me._CustomerID
        End Get
        Set
            If ((Me._CustomerID = value)  _
                        = false) Then
                Me._CustomerID = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_TotalPurchaseYTD", DbType:="money"), _
     Description("Sales.vIndividualDemographics.TotalPurchaseYTD")> _
    Public Property TotalPurchaseYTD() As Global.System.Nullable(Of Decimal)
        Get
            Return Me._TotalPurchaseYTD
        End Get
        Set
            ' Nullable.Equals boxes value and compares. Nothing against Nothing is equal, but
            ' Nothing against 0 is not. For example, going from Nothing to 0 stores 0, while 12.50
            ' over 12.50 is skipped.
            If (Me._TotalPurchaseYTD.Equals(value) = false) Then
                Me._TotalPurchaseYTD = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_DateFirstPurchase", DbType:="datetime"), _
     Description("Sales.vIndividualDemographics.DateFirstPurchase")> _
    Public Property DateFirstPurchase() As Global.System.Nullable(Of Date)
        Get
            Return Me._DateFirstPurchase
        End Get
        Set
            ' Dates compare by ticks through Nullable.Equals, so two dates with the same ticks but
            ' a different Kind count as equal, and the write is skipped.
            If (Me._DateFirstPurchase.Equals(value) = false) Then
                Me._DateFirstPurchase = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_BirthDate", DbType:="datetime"), _
     Description("Sales.vIndividualDemographics.BirthDate")> _
    Public Property BirthDate() As Global.System.Nullable(Of Date)
        Get
            Return Me._BirthDate
        End Get
        Set
            If (Me._BirthDate.Equals(value) = false) Then
                Me._BirthDate = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' A single-character column that the class passes through as a string without checking or
    ''' translating it.
    ''' </summary>
    <Column(Storage:="_MaritalStatus", DbType:="nvarchar(1)"), _
     Description("Sales.vIndividualDemographics.MaritalStatus")> _
    Public Property MaritalStatus() As String
        Get
            Return Me._MaritalStatus
        End Get
        Set
            If (String.Equals(Me._MaritalStatus, value) = false) Then
                Me._MaritalStatus = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Kept as text of up to 30 characters. Nothing here parses it into a number.
    ''' </summary>
    <Column(Storage:="_YearlyIncome", DbType:="nvarchar(30)"), _
     Description("Sales.vIndividualDemographics.YearlyIncome")> _
    Public Property YearlyIncome() As String
        Get
            Return Me._YearlyIncome
        End Get
        Set
            If (String.Equals(Me._YearlyIncome, value) = false) Then
                Me._YearlyIncome = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_Gender", DbType:="nvarchar(1)"), _
     Description("Sales.vIndividualDemographics.Gender")> _
    Public Property Gender() As String
        Get
            Return Me._Gender
        End Get
        Set
            If (String.Equals(Me._Gender, value) = false) Then
                Me._Gender = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' TotalChildren and NumberChildrenAtHome are independent nullable counts, and no rule here
    ''' keeps one at or below the other.
    ''' </summary>
    <Column(Storage:="_TotalChildren", DbType:="int"), _
     Description("Sales.vIndividualDemographics.TotalChildren")> _
    Public Property TotalChildren() As Global.System.Nullable(Of Integer)
        Get
            Return Me._TotalChildren
        End Get
        Set
            ' From Nothing, setting 0 stores 0 because a missing value never equals a present one.
            ' Setting 0 again is then skipped.
            If (Me._TotalChildren.Equals(value) = false) Then
                Me._TotalChildren = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_NumberChildrenAtHome", DbType:="int"), _
     Description("Sales.vIndividualDemographics.NumberChildrenAtHome")> _
    Public Property NumberChildrenAtHome() As Global.System.Nullable(Of Integer)
        Get
            Return Me._NumberChildrenAtHome
        End Get
        Set
            If (Me._NumberChildrenAtHome.Equals(value) = false) Then
                Me._NumberChildrenAtHome = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_Education", DbType:="nvarchar(30)"), _
     Description("Sales.vIndividualDemographics.Education")> _
    Public Property Education() As String
        Get
            Return Me._Education
        End Get
        Set
            If (String.Equals(Me._Education, value) = false) Then
                Me._Education = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_Occupation", DbType:="nvarchar(30)"), _
     Description("Sales.vIndividualDemographics.Occupation")> _
    Public Property Occupation() As String
        Get
            Return Me._Occupation
        End Get
        Set
            If (String.Equals(Me._Occupation, value) = false) Then
                Me._Occupation = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' A bit column read as Boolean?, which gives three states: True, False, or Nothing for NULL.
    ''' </summary>
    <Column(Storage:="_HomeOwnerFlag", DbType:="bit"), _
     Description("Sales.vIndividualDemographics.HomeOwnerFlag")> _
    Public Property HomeOwnerFlag() As Global.System.Nullable(Of Boolean)
        Get
            Return Me._HomeOwnerFlag
        End Get
        Set
            ' False over Nothing counts as a change, since Nullable.Equals treats a missing value
            ' as unequal to any present one.
            If (Me._HomeOwnerFlag.Equals(value) = false) Then
                Me._HomeOwnerFlag = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_NumberCarsOwned", DbType:="int"), _
     Description("Sales.vIndividualDemographics.NumberCarsOwned")> _
    Public Property NumberCarsOwned() As Global.System.Nullable(Of Integer)
        Get
            Return Me._NumberCarsOwned
        End Get
        Set
            ' The last nullable count follows the same skip-if-equal pattern. No range check is
            ' applied, so a negative number is stored as given.
            If (Me._NumberCarsOwned.Equals(value) = false) Then
                Me._NumberCarsOwned = value
            End If
        End Set
    End Property
End Class
#End Region
