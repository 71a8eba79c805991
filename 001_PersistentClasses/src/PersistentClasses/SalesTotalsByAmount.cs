/*
 * Holds one row of the source named SalesTotalsByAmount: a sale amount, an order ID, a company
 * name and a shipped date. Each value is written into the field that matches its column name,
 * after conversion to the field's type.
 */
using System;
using Telerik.OpenAccess;

namespace PersistentClasses
{
    [Persistent]
    public class SalesTotalsByAmount
    {
        private decimal saleAmount;
        private int orderID;
        private string companyName;
        /// <summary>
        /// Unlike shippedDate in Invoice and OrdersQry, this field is not nullable, so a NULL
        /// column leaves DateTime.MinValue rather than null.
        /// </summary>
        private DateTime shippedDate;

        [FieldAlias("saleAmount")]
        public decimal SaleAmount
        {
            get
            {
                return this.saleAmount;
            }
            set
            {
                this.saleAmount = value;
            }
        }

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

        [FieldAlias("shippedDate")]
        public DateTime ShippedDate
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
    }
}
