/*
 * Holds one row of the source named ProductsByCategory: a category name, a product name, a
 * quantity-per-unit text and a stock count. Columns fill these fields by name, ignoring case. NULL
 * columns leave strings null and the count at 0.
 */
using Telerik.OpenAccess;

namespace PersistentClasses
{
    [Persistent]
    public class ProductsByCategory
    {
        private string categoryName;
        private string productName;
        private string quantityPerUnit;
        /// <summary>
        /// Converted to short when filled, so a stock value above 32767 makes the query throw an
        /// OverflowException.
        /// </summary>
        private short unitsInStock;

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

        [FieldAlias("quantityPerUnit")]
        public string QuantityPerUnit
        {
            get
            {
                return this.quantityPerUnit;
            }
            set
            {
                this.quantityPerUnit = value;
            }
        }

        [FieldAlias("unitsInStock")]
        public short UnitsInStock
        {
            get
            {
                return this.unitsInStock;
            }
            set
            {
                this.unitsInStock = value;
            }
        }
    }
}
