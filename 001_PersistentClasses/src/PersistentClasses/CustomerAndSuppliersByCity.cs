/*
 * Holds one row of the source named CustomerAndSuppliersByCity, which is four text values. Each
 * value is written into the field whose name matches its column, ignoring case. A column with no
 * matching field is skipped, so the object can come back partly filled without an error.
 */
using Telerik.OpenAccess;

namespace PersistentClasses
{
    [Persistent]
    public class CustomerAndSuppliersByCity
    {
        private string city;
        private string companyName;
        private string contactName;
        /// <summary>
        /// Any column value is converted to a string with the invariant culture before it is
        /// stored, and a NULL column leaves this field null.
        /// </summary>
        private string relationship;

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

        [FieldAlias("contactName")]
        public string ContactName
        {
            get
            {
                return this.contactName;
            }
            set
            {
                this.contactName = value;
            }
        }

        [FieldAlias("relationship")]
        public string Relationship
        {
            get
            {
                return this.relationship;
            }
            set
            {
                this.relationship = value;
            }
        }
    }
}
