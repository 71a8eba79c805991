/*
 * Holds one row of the source named ProductsAboveAveragePrice: a product name and a decimal unit
 * price. Each value is stored straight into its private field by matching the column name,
 * ignoring case. A NULL price stays 0.
 */
using Telerik.OpenAccess;

namespace PersistentClasses
{
    [Persistent]
    public class ProductsAboveAveragePrice
    {
        private string productName;
        private decimal unitPrice;

        [FieldAlias("productName")]
        public string ProductName
        {
            get
            {
                return this.productName;
            }
            set
            {
                this.productName = value;
            }
        }

        [FieldAlias("unitPrice")]
        public decimal UnitPrice
        {
            get
            {
                return this.unitPrice;
            }
            set
            {
                this.unitPrice = value;
            }
        }
    }
}
