namespace AdventureWorksEF
{
    /// <summary>
    /// The values of Sales.SalesOrderHeader.Status that the samples name.
    /// </summary>
    public enum OrderStatus : byte
    {
        InProcess = 1,
        Rejected = 4
    }
}
