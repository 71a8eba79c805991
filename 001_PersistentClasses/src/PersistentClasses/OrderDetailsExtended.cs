/*
 * Holds one row of the source named OrderDetailsExtended: an order line with its product, unit
 * price, quantity, discount and extended price. Each column is converted to its field's type and
 * stored directly in the private field, bypassing the setters. NULL or missing columns leave their
 * fields at the type's default.
 */
using Telerik.OpenAccess;

namespace PersistentClasses
{
    [Persistent]
    public class OrderDetailsExtended
    {
        private int orderID;
        private int productID;
        private string productName;
        private decimal unitPrice;
        /// <summary>
        /// A column value outside the short range, for example 70000, makes the conversion throw an
        /// OverflowException.
        /// </summary>
        private short quantity;
        /// <summary>
        /// Stored as float, so a double column value such as 0.25 is converted with
        /// Convert.ChangeType and may lose precision.
        /// </summary>
        private float discount;
        /// <summary>
        /// Read as stored in the column; changing unitPrice, quantity or discount on an object does
        /// not update it.
        /// </summary>
        private decimal extendedPrice;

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

        [FieldAlias("quantity")]
        public short Quantity
        {
            get
            {
                return this.quantity;
            }
            set
            {
                this.quantity = value;
            }
        }

        [FieldAlias("discount")]
        public float Discount
        {
            get
            {
                return this.discount;
            }
            set
            {
                this.discount = value;
            }
        }

        [FieldAlias("extendedPrice")]
        public decimal ExtendedPrice
        {
            get
            {
                return this.extendedPrice;
            }
            set
            {
                this.extendedPrice = value;
            }
        }
    }
}
