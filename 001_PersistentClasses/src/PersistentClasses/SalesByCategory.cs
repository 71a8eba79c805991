/*
 * Holds one row of the source named SalesByCategory: a category ID and name, a product name and a
 * decimal sales amount. Each is filled from the column whose name matches the field, ignoring
 * case. Absent or NULL columns keep their defaults.
 */
using Telerik.OpenAccess;

namespace PersistentClasses
{
    [Persistent]
    public class SalesByCategory
    {
        /// <summary>
        /// The class attribute names no identity field, so this is filled like any other column and
        /// stays 0 when the column is NULL.
        /// </summary>
        private int categoryID;
        private string categoryName;
        private string productName;
        private decimal productSales;

        [FieldAlias("categoryID")]
        public int CategoryID
        {
            get
            {
                return this.categoryID;
            }
            set
            {
                this.categoryID = value;
            }
        }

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
