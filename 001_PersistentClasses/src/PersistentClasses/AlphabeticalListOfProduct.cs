/*
 * Holds one row of the table or view named AlphabeticalListOfProduct. A query of the form SELECT *
 * FROM AlphabeticalListOfProductExtent finds this class by its name and Persistent mark, then
 * selects every column of the source with the same name. It creates one object per row through the
 * implicit parameterless constructor and writes each column into the private field whose name
 * matches it, ignoring case. The properties only read and write those fields.
 */
using Telerik.OpenAccess;

namespace PersistentClasses
{
    [Persistent]
    public class AlphabeticalListOfProduct
    {
        private int productID;
        private string productName;
        private string categoryName;
        private string quantityPerUnit;
        private decimal unitPrice;
        /// <summary>
        /// Filled by converting the column value to short, so a value outside the short range, such
        /// as 40000, makes the query throw an OverflowException instead of wrapping.
        /// </summary>
        private short unitsInStock;

        [FieldAlias("productID")]
        public int ProductID
        {
            get
            {
                return this.productID;
            }
            set
            {
                this.productID = value;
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
