/*
 * Holds one row of the source named QuarterlyOrder, which is four text values: customer ID,
 * company name, city and country. Each value is copied into the field whose name matches its
 * column.
 */
using Telerik.OpenAccess;

namespace PersistentClasses
{
    [Persistent]
    public class QuarterlyOrder
    {
        /// <summary>
        /// Kept as text; a non-text column value is converted to a string with the invariant
        /// culture, and NULL leaves the field null.
        /// </summary>
        private string customerID;
        private string companyName;
        private string city;
        private string country;

        [FieldAlias("customerID")]
        public string CustomerID
        {
            get
            {
                return this.customerID;
            }
            set
            {
                this.customerID = value;
            }
        }

        [FieldAlias("companyName")]
        public string CompanyName
        {
            get
            {
                return this.companyName;
            }
            set
            {
                this.companyName = value;
            }
        }

        [FieldAlias("city")]
        public string City
        {
            get
            {
                return this.city;
            }
            set
            {
                this.city = value;
            }
        }

        [FieldAlias("country")]
        public string Country
        {
            get
            {
                return this.country;
            }
            set
            {
                this.country = value;
            }
        }
    }
}
