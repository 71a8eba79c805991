/*
 * Holds one row of the source named CurrentProductList: a product ID and name, each written
 * straight into its field from the column whose name matches, ignoring case.
 */
using Telerik.OpenAccess;

namespace PersistentClasses
{
    [Persistent]
    public class CurrentProductList
    {
        /// <summary>
        /// Stays 0 if the source has no column named productID or the value is NULL.
        /// </summary>
        private int productID;
        private string productName;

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
    }
}
