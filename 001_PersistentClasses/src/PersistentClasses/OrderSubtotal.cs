/*
 * Holds one row of the source named OrderSubtotal: an order ID and a decimal subtotal, each filled
 * from its same-named column, with 0 kept where the column is NULL or absent.
 */
using Telerik.OpenAccess;

namespace PersistentClasses
{
    [Persistent]
    public class OrderSubtotal
    {
        private int orderID;
        private decimal subtotal;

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

        [FieldAlias("subtotal")]
        public decimal Subtotal
        {
            get
            {
                return this.subtotal;
            }
            set
            {
                this.subtotal = value;
            }
        }
    }
}
