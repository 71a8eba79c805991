/*
 * Holds one row of the source named OrdersQry: an order with its customer ID, company, city,
 * country, order date, shipped date and freight. The query maps each column onto the private field
 * whose name matches it, ignoring case, and converts the value to that field's type. Fields with
 * no matching column keep their defaults.
 */
using System;
using Telerik.OpenAccess;

namespace PersistentClasses
{
    [Persistent]
    public class OrdersQry
    {
        private int orderID;
        /// <summary>
        /// A string, not an int: any column value is turned into text with the invariant culture,
        /// so a numeric column holding 42 would give "42".
        /// </summary>
        private string customerID;
        private string companyName;
        private string city;
        private string country;
        /// <summary>
        /// Not nullable, so a NULL column leaves default(DateTime), which is DateTime.MinValue,
        /// rather than an error.
        /// </summary>
        private DateTime orderDate;
        /// <summary>
        /// Nullable, so the value is converted to the underlying DateTime type and a NULL column
        /// leaves the field null.
        /// </summary>
        private DateTime? shippedDate;
        private decimal freight;

        [FieldAlias("orderID")]
        public int OrderID
        {
            get
            {
                return this.orderID;
            }
            set
            {
                this.orderID = value;
            }
        }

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

        [FieldAlias("orderDate")]
        public DateTime OrderDate
        {
            get
            {
                return this.orderDate;
            }
            set
            {
                this.orderDate = value;
            }
        }

        [FieldAlias("shippedDate")]
        public DateTime? ShippedDate
        {
            get
            {
                return this.shippedDate;
            }
            set
            {
                this.shippedDate = value;
            }
        }

        [FieldAlias("freight")]
        public decimal Freight
        {
            get
            {
                return this.freight;
            }
            set
            {
                this.freight = value;
            }
        }
    }
}
