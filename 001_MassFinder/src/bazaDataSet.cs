namespace MassFinder
{
    /// <summary>
    /// Typed DataSet of the mass_baza database, as Form1's designer creates it and binds
    /// bazaDataSetBindingSource to it. No table is read from it: the queries go to the
    /// database directly.
    /// </summary>
    public class bazaDataSet : System.Data.DataSet
    {
    }
}
