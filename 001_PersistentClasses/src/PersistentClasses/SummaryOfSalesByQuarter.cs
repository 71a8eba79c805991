/*
 * Holds one row of the source named SummaryOfSalesByQuarter: a year, a quarter, an order count and
 * a decimal sales amount. Each column fills the field with the same name, ignoring case, and NULL
 * values leave 0.
 */
using Telerik.OpenAccess;

namespace PersistentClasses
{
    [Persistent]
    public class SummaryOfSalesByQuarter
    {
        private int year;
        /// <summary>
        /// An int; a decimal or double column is converted by Convert.ChangeType, which rounds a
        /// fractional value and throws OverflowException beyond the int range.
        /// </summary>
        private int quarter;
        private int orderCount;
        private decimal sales;

        [FieldAlias("year")]
        public int Year
        {
            get
            {
                return this.year;
            }
            set
            {
                this.year = value;
            }
        }

        [FieldAlias("quarter")]
        public int Quarter
        {
            get
            {
                return this.quarter;
            }
            set
            {
                this.quarter = value;
            }
        }

        [FieldAlias("orderCount")]
        public int OrderCount
        {
            get
            {
                return this.orderCount;
            }
            set
            {
                this.orderCount = value;
            }
        }

        [FieldAlias("sales")]
        public decimal Sales
        {
            get
            {
                return this.sales;
            }
            set
            {
                this.sales = value;
            }
        }
    }
}
