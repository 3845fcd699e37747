using System;
using System.Collections.Generic;
using System.Linq;
using System.Data.Objects;
using System.Diagnostics;

namespace AdventureWorksEF
{
    /// <summary>
    /// Contains several typical database queries that can be run by one click on "Run sample queries" button.
    /// </summary>
    partial class SampleQueries
    {

        /// <summary>
        /// Runs all sample queries.
        /// </summary>
        internal static void RunSampleQueries()
        {
            // The samples run one after another with no error handling, so an exception in one
            // stops the rest from running.
            RunSample1();
            RunSample2();
            RunSample3();
            RunSample4();
            RunSample5();
            RunSample6();
            RunSample7();
        }

        /// <summary>
        /// Retrieves total order amounts per order date in given date range in given postal code
        /// </summary>
        internal static void RunSample1()
        {
            // Each sample opens its own context and disposes it at the end, so no entities or
            // connection outlive the method.
            using (AdventureWorksEntities e = new AdventureWorksEntities(true))
            {
                string postalCode = "98011";
                DateTime fromDate = new DateTime(2004, 6, 1);
                // An end of 23:59:59 includes order dates anywhere in the last day of July, not
                // just at midnight.
                DateTime untilDate = new DateTime(2004, 7, 31, 23, 59, 59);
                // Orders in these statuses are filtered out, so only the remaining statuses add to
                // the totals.
                List<byte> orderStatusXcl = new List<byte> {(byte)OrderStatus.InProcess,
                                                            (byte)OrderStatus.Rejected};
                // Filtering, grouping and summing are translated to SQL, and only the per-date
                // totals come back from the database.
                var totalsPerOrderDate = (from soh in e.SalesOrderHeaders
                                          where soh.Address1.PostalCode == postalCode &&
                                                soh.OrderDate >= fromDate && soh.OrderDate <= untilDate &&
                                                !orderStatusXcl.Contains(soh.Status)
                                          group soh by soh.OrderDate into sg
                                          select new {
                                              // Grouping is on the full OrderDate value, so orders on
                                              // the same day at different times form separate rows.
                                              OrderDate = sg.Key,
                                              TotalAmount = sg.Sum(s => s.TotalDue)
                                          }).ToList();
            }
        }

        /// <summary>
        /// Retrieves 'employee of the month' from Employee table based upon Id
        /// </summary>
        internal static void RunSample2()
        {
            using (AdventureWorksEntities e = new AdventureWorksEntities(true))
            {
                const int selectedEmployeeID = 10;
                // SingleOrDefault throws if more than one employee has this Id and returns null if
                // none does.
                Employee eotm = (from emp in e.Employees
                                 where emp.Id == selectedEmployeeID
                                 select emp).SingleOrDefault();
                Debug.Print("{0} is selected as 'employee of the month': {1} ", eotm.Id.ToString(), eotm.Contact.LastName);
            }
        }

        /// <summary>
        /// Retrieves employees with a birthday in the next two week
        /// </summary>
        internal static void RunSample3()
        {
            using (AdventureWorksEntities e = new AdventureWorksEntities(true))
            {
                // The birthday is placed in the current year, or else the next one, so only
                // birthdays between tomorrow and 14 days ahead qualify. A birthday today gives 0
                // and is excluded. AddYears places a February 29 birthday on February 28 in other
                // years.
                var nearBirthdayEmployees = (from emp in e.Employees
                                             let BirthDayDiff = EntityFunctions.DiffDays(DateTime.Now,
                                                                EntityFunctions.AddYears(emp.BirthDate, DateTime.Now.Year - emp.BirthDate.Year))
                                             let NextBirthDayDiff = EntityFunctions.DiffDays(DateTime.Now,
                                                                EntityFunctions.AddYears(emp.BirthDate, DateTime.Now.Year + 1 - emp.BirthDate.Year))
                                             where (BirthDayDiff > 0 && BirthDayDiff <= 14) || NextBirthDayDiff <= 14
                                             select emp).ToList();
                Debug.Print("{0} employees have birthday in next two weeks. Happy Birthday!", nearBirthdayEmployees.Count.ToString());
            }
        }

        /// <summary>
        /// Retrieves all sales persons that sold some amount of given product in given date range
        /// </summary>
        internal static void RunSample4()
        {
            using (AdventureWorksEntities e = new AdventureWorksEntities(true))
            {
                int productID = 712;
                DateTime fromDate = new DateTime(2004, 6, 1);
                DateTime untilDate = new DateTime(2004, 7, 31, 23, 59, 59);
                List<byte> orderStatusXcl = new List<byte> {(byte)OrderStatus.InProcess,
                                                            (byte)OrderStatus.Rejected};
                // Any() yields each salesperson once, however many matching orders or order lines
                // they have.
                var salesPersonsWhoSoldProduct = (from sp in e.SalesPersons
                                                  where sp.SalesOrderHeaders.Any(soh =>
                                                               soh.SalesOrderDetails.Any(sod => sod.ProductID == productID) &&
                                                               soh.OrderDate >= fromDate && soh.OrderDate <= untilDate &&
                                                               !orderStatusXcl.Contains(soh.Status))
                                                 select new { sp.Employee.Id, sp.Employee.Contact.FirstName, sp.Employee.Contact.LastName }).ToList();
            }
        }

        /// <summary>
        /// Retrieves the contacts whose last name starts with given text, ordered by first name
        /// </summary>
        internal static void RunSample5()
        {
            using (AdventureWorksEntities e = new AdventureWorksEntities(true))
            {
                string lastNameStart = "S";
                var contacts = (from c in e.Contacts
                                where c.LastName.StartsWith(lastNameStart)
                                orderby c.FirstName
                                select c).ToList();
            }
        }

        /// <summary>
        /// Creates a contact, changes its phone number and deletes it again
        /// </summary>
        internal static void RunSample6()
        {
            Contact c;
            int contactID;
            // The Id is not set here. It is filled from the store-generated key when the first
            // SaveChanges inserts the row.
            c = new Contact
            {
                LastName = "Test",
                FirstName = "Test",
                Phone = "12345",
                NameStyle = false,
                EmailPromotion = 0,
                PasswordHash = "abc",
                PasswordSalt = "def",
                ModifiedDate = DateTime.Now
            };
            using (AdventureWorksEntities ctx = new AdventureWorksEntities(true))
            {
                ctx.AddToContacts(c);
                ctx.SaveChanges();
            }
            // Read after its context is disposed, the key is kept as a plain value so later
            // contexts can look the row up.
            contactID = c.Id;
            using (AdventureWorksEntities ctx = new AdventureWorksEntities(true))
            {
                // The contact is loaded again in a new context so that this context tracks it.
                // Only tracked entities are written by SaveChanges.
                c = (from cont in ctx.Contacts where cont.Id == contactID select cont).FirstOrDefault();
                c.Phone = "23456";
                ctx.SaveChanges();
            }
            using (AdventureWorksEntities ctx = new AdventureWorksEntities(true))
            {
                // Deletion needs an entity attached to the deleting context, so the row is fetched
                // once more here.
                c = (from cont in ctx.Contacts where cont.Id == contactID select cont).FirstOrDefault();
                ctx.Contacts.DeleteObject(c);
                ctx.SaveChanges();
            }
        }

        /// <summary>
        /// Simple scenario of aggregating over entity sets
        /// </summary>
        internal static void RunSample7()
        {
            using (AdventureWorksEntities e = new AdventureWorksEntities(true))
            {
                // aggregation functions (aggregate over whole EntitySet)
                int numberOfEmployees = e.Employees.Count();
                // Sum and Average run as single aggregate queries in the database without loading
                // order rows.
                decimal totalDue = e.SalesOrderHeaders.Sum(so => so.TotalDue);
                decimal averageDue = e.SalesOrderHeaders.Average(so => so.TotalDue);
            }
        }

    }

}
