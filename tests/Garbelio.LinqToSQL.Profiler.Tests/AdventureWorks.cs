using System;
using System.Data.Linq;
using System.Data.Linq.Mapping;

/// <summary>Test helper: a small LINQ to SQL context over the stand-in's AdventureWorks.</summary>
public class AdventureWorks : DataContext
{
    public AdventureWorks() : base(StandIn.ConnectionString) { }

    public Table<Employee> Employees { get { return GetTable<Employee>(); } }
    public Table<Contact> Contacts { get { return GetTable<Contact>(); } }
}

[Table(Name = "HumanResources.Employee")]
public class Employee
{
    /// <summary>
    /// The EmployeeID column is bound to the field Id, so a query on Id filters on EmployeeID in
    /// the generated SQL.
    /// </summary>
    [Column(Name = "EmployeeID", IsPrimaryKey = true, IsDbGenerated = true)] public int Id;
    [Column] public DateTime BirthDate;
    [Column] public string Title;
}

[Table(Name = "Person.Contact")]
public class Contact
{
    [Column(IsPrimaryKey = true, IsDbGenerated = true)] public int ContactID;
    [Column] public string FirstName;
    [Column] public string LastName;
}
