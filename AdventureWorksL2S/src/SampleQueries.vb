Imports System
Imports System.Linq

Partial Class SampleQueries

    Friend Shared Sub RunSampleQueries()

        RunSample1()
        RunSample2()
        RunSample3()
        RunSample4()
        RunSample5()

    End Sub

    ''' <summary>
    ''' Total order amounts per order date in June and July 2004 for orders shipped to postal code
    ''' 98011, leaving out orders in process (status 1) and rejected ones (status 4).
    ''' </summary>
    Private Shared Sub RunSample1()
        Using orders As New AdventureWorksDataContext(True)
            Dim postalCode As String = "98011"
            Dim fromDate As New DateTime(2004, 6, 1)
            Dim untilDate As New DateTime(2004, 7, 31, 23, 59, 59)
            Dim orderStatusXcl As New List(Of Byte) From {1, 4}
            Dim queryResults = (From soh In orders.SalesOrderHeaders _
                Where soh.AddressByShipToAddressID.PostalCode = postalCode AndAlso _
                      soh.OrderDate >= fromDate AndAlso soh.OrderDate <= untilDate AndAlso _
                      Not orderStatusXcl.Contains(soh.Status) _
                Group soh By soh.OrderDate Into sg = Group _
                Select OrderDate, TotalAmount = sg.Sum(Function(s) s.TotalDue)).ToList()

        End Using
    End Sub

    Private Shared Sub RunSample2()
        Using employees As New AdventureWorksDataContext(True)
            ' SingleOrDefault yields Nothing when no employee has Id 10, and throws if several
            ' match.
            Dim queryResults = employees.Employees.Where(Function(e) e.Id = 10).SingleOrDefault()

        End Using
    End Sub

    Private Shared Sub RunSample3()
        Using employees As New AdventureWorksDataContext(True)
            ' Keeps employees whose birthday, placed in the current year or else the next one, lies
            ' 0 to 14 fractional days after now. AddYears places a February 29 birthday on
            ' February 28 in other years.
            Dim queryResults = (From emp In employees.Employees _
                Let BirthdayDiff As Double = (emp.BirthDate.AddYears(DateTime.Now.Year - emp.BirthDate.Year) - DateTime.Now).TotalDays _
                Let NextBirthdayDiff As Double = (emp.BirthDate.AddYears(DateTime.Now.Year + 1 - emp.BirthDate.Year) - DateTime.Now).TotalDays _
                Where (BirthdayDiff >= 0 AndAlso BirthdayDiff <= 14) OrElse NextBirthdayDiff <= 14 _
                Select emp).ToList()

        End Using
    End Sub

    ''' <summary>
    ''' The sales persons who sold product 712 in June or July 2004 on an order that is neither in
    ''' process nor rejected.
    ''' </summary>
    Private Shared Sub RunSample4()
        Using salesPersons As New AdventureWorksDataContext(True)
            Dim productID As Integer = 712
            Dim fromDate As New DateTime(2004, 6, 1)
            Dim untilDate As New DateTime(2004, 7, 31, 23, 59, 59)
            Dim orderStatusXcl As New List(Of Byte) From {1, 4}
            Dim queryResults = (From sp In salesPersons.SalesPersons _
                Where sp.SalesOrderHeaders.Any(Function(soh) _
                          soh.SalesOrderDetails.Any(Function(sod) sod.ProductID = productID) AndAlso _
                          soh.OrderDate >= fromDate AndAlso soh.OrderDate <= untilDate AndAlso _
                          Not orderStatusXcl.Contains(soh.Status)) _
                Select sp.Employee.Id, sp.Employee.Contact.FirstName, sp.Employee.Contact.LastName).ToList()

        End Using
    End Sub

    ''' <summary>
    ''' The contacts whose last name starts with the given text, ordered by first name.
    ''' </summary>
    Private Shared Sub RunSample5()
        Using contacts As New AdventureWorksDataContext(True)
            Dim lastNameStart As String = "S"
            Dim queryResults = (From c In contacts.Contacts _
                Where c.LastName.StartsWith(lastNameStart) _
                Order By c.FirstName _
                Select c).ToList()

        End Using
    End Sub

End Class
