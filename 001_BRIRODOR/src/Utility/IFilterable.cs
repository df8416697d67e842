namespace BRIRODOR.Utility
{
    /// <summary>
    /// Used for filtration. 
    /// </summary>
    public interface IFilterable
    {
        /// <summary>
        /// Filters data if they match expression.
        /// </summary>
        /// <param name="expression">Filter expression.</param>
        bool IsMatch( string expression );
    }
}
