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

    Private Shared Sub RunSample2()
        Using employees As New AdventureWorksDataContext(True)
            ' SingleOrDefault yields Nothing when no employee has Id 10, and throws if several
            ' match.
            Dim queryResults = employees.Employees.Where(Function(e) e.Id = 10).SingleOrDefault()

        End Using
    End Sub

    Private Shared Sub RunSample3()
        Using employees As New AdventureWorksDataContext(True)
            ' Keeps employees whose birthday, placed in the current year, lies 0 to 14 fractional
            ' days after now.
            Dim queryResults = (From emp In employees.Employees _
                Let BirthdayDiff As Double = (New DateTime(DateTime.Now.Year, emp.BirthDate.Month, emp.BirthDate.Day) - DateTime.Now).TotalDays _
                Where BirthdayDiff >= 0 AndAlso BirthdayDiff <= 14 _
                Select emp).ToList()

        End Using
    End Sub

End Class
