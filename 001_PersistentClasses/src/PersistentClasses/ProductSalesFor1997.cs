/*
 * Holds one row of the source named ProductSalesFor1997: a category name, a product name and a
 * decimal sales amount. Each value is copied from the column with the same name.
 */
using Telerik.OpenAccess;

namespace PersistentClasses
{
    [Persistent]
    public class ProductSalesFor1997
    {
        private string categoryName;
        private string productName;
        /// <summary>
        /// A double column value is converted to decimal, and a NULL column leaves 0.
        /// </summary>
        private decimal productSales;

        [FieldAlias("categoryName")]
        public string CategoryName
        {
            get
            {
                return this.categoryName;
            }
            set
            {
                this.categoryName = value;
            }
        }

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

        [FieldAlias("productSales")]
        public decimal ProductSales
        {
            get
            {
                return this.productSales;
            }
            set
            {
                this.productSales = value;
            }
        }
    }
}
