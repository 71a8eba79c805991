/*
 * Holds one row of the source named CategorySalesFor1997: a category name and a decimal sales
 * amount, each filled from the column with the same name.
 */
using Telerik.OpenAccess;

namespace PersistentClasses
{
    [Persistent]
    public class CategorySalesFor1997
    {
        private string categoryName;
        /// <summary>
        /// A NULL sales column is skipped instead of written, so this stays at 0.
        /// </summary>
        private decimal categorySales;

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

        [FieldAlias("categorySales")]
        public decimal CategorySales
        {
            get
            {
                return this.categorySales;
            }
            set
            {
                this.categorySales = value;
            }
        }
    }
}
