<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Person.vAdditionalContactInfo")>  _
Public Class vAdditionalContactInfo
    
    Private _ContactID As Integer
    
    Public Sub New()
        MyBase.New
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ContactID", DbType:="int NOT NULL")>  _
    Public Property ContactID() As Integer
        Get
            Return Me._ContactID
        End Get
        Set
            If ((Me._ContactID = value)  _
                        = false) Then
                Me._ContactID = value
            End If
        End Set
    End Property
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="HumanResources.vJobCandidate")>  _
Public Class vJobCandidate
    
    Private _JobCandidateID As Integer
    
    Public Sub New()
        MyBase.New
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_JobCandidateID", DbType:="int NOT NULL")>  _
    Public Property JobCandidateID() As Integer
        Get
            Return Me._JobCandidateID
        End Get
        Set
            If ((Me._JobCandidateID = value)  _
                        = false) Then
                Me._JobCandidateID = value
            End If
        End Set
    End Property
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="HumanResources.vJobCandidateEmployment")>  _
Public Class vJobCandidateEmployment
    
    Private _JobCandidateID As Integer
    
    Public Sub New()
        MyBase.New
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_JobCandidateID", DbType:="int NOT NULL")>  _
    Public Property JobCandidateID() As Integer
        Get
            Return Me._JobCandidateID
        End Get
        Set
            If ((Me._JobCandidateID = value)  _
                        = false) Then
                Me._JobCandidateID = value
            End If
        End Set
    End Property
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Production.vProductAndDescription")>  _
Public Class vProductAndDescription
    
    Private _ProductID As Integer
    
    Public Sub New()
        MyBase.New
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ProductID", DbType:="int NOT NULL")>  _
    Public Property ProductID() As Integer
        Get
            Return Me._ProductID
        End Get
        Set
            If ((Me._ProductID = value)  _
                        = false) Then
                Me._ProductID = value
            End If
        End Set
    End Property
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Production.vProductModelCatalogDescription")>  _
Public Class vProductModelCatalogDescription
    
    Private _ProductModelID As Integer
    
    Public Sub New()
        MyBase.New
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ProductModelID", DbType:="int NOT NULL")>  _
    Public Property ProductModelID() As Integer
        Get
            Return Me._ProductModelID
        End Get
        Set
            If ((Me._ProductModelID = value)  _
                        = false) Then
                Me._ProductModelID = value
            End If
        End Set
    End Property
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Production.vProductModelInstruction")>  _
Public Class vProductModelInstruction
    
    Private _ProductModelID As Integer
    
    Public Sub New()
        MyBase.New
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ProductModelID", DbType:="int NOT NULL")>  _
    Public Property ProductModelID() As Integer
        Get
            Return Me._ProductModelID
        End Get
        Set
            If ((Me._ProductModelID = value)  _
                        = false) Then
                Me._ProductModelID = value
            End If
        End Set
    End Property
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Sales.vSalesPerson")>  _
Public Class vSalesPerson
    
    Private _SalesPersonID As Integer
    
    Public Sub New()
        MyBase.New
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SalesPersonID", DbType:="int NOT NULL")>  _
    Public Property SalesPersonID() As Integer
        Get
            Return Me._SalesPersonID
        End Get
        Set
            If ((Me._SalesPersonID = value)  _
                        = false) Then
                Me._SalesPersonID = value
            End If
        End Set
    End Property
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Sales.vSalesPersonSalesByFiscalYears")>  _
Public Class vSalesPersonSalesByFiscalYear
    
    Private _SalesPersonID As Integer
    
    Public Sub New()
        MyBase.New
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SalesPersonID", DbType:="int NOT NULL")>  _
    Public Property SalesPersonID() As Integer
        Get
            Return Me._SalesPersonID
        End Get
        Set
            If ((Me._SalesPersonID = value)  _
                        = false) Then
                Me._SalesPersonID = value
            End If
        End Set
    End Property
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Person.vStateProvinceCountryRegion")>  _
Public Class vStateProvinceCountryRegion
    
    Private _StateProvinceID As Integer
    
    Public Sub New()
        MyBase.New
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_StateProvinceID", DbType:="int NOT NULL")>  _
    Public Property StateProvinceID() As Integer
        Get
            Return Me._StateProvinceID
        End Get
        Set
            If ((Me._StateProvinceID = value)  _
                        = false) Then
                Me._StateProvinceID = value
            End If
        End Set
    End Property
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Sales.vStoreWithDemographics")>  _
Public Class vStoreWithDemographic
    
    Private _CustomerID As Integer
    
    Public Sub New()
        MyBase.New
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CustomerID", DbType:="int NOT NULL")>  _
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
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="Purchasing.vVendor")>  _
Public Class vVendor
    
    Private _VendorID As Integer
    
    Public Sub New()
        MyBase.New
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_VendorID", DbType:="int NOT NULL")>  _
    Public Property VendorID() As Integer
        Get
            Return Me._VendorID
        End Get
        Set
            If ((Me._VendorID = value)  _
                        = false) Then
                Me._VendorID = value
            End If
        End Set
    End Property
End Class
