/*
 * Both lists stay null until FillObj runs, so a caller must fill the object before reading them.
 */
using System.Collections.Generic;

// DataProvider's in-memory demo data (customers and countries), kept per session.
public class DemoDataObject
{
    public List<Customer> Customers { get; set; }
    public List<Country> Countries { get; set; }

    /// <summary>
    /// Each call builds new lists and drops earlier edits; each customer's CountryID matches a
    /// CountryID in Countries.
    /// </summary>
    public void FillObj()
    {
        Countries = new List<Country> {
            new Country { CountryID = 0, CountryName = "Country 1" },
            new Country { CountryID = 1, CountryName = "Country 2" } };
        Customers = new List<Customer> {
            new Customer { CustomerID = 0, CustomerName = "Customer 1", CountryID = 0, CityID = 0 },
            new Customer { CustomerID = 1, CustomerName = "Customer 2", CountryID = 1, CityID = 0 } };
    }
}
