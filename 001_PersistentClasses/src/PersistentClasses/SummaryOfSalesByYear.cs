/*
 * Holds one row of the source named SummaryOfSalesByYear: a year, an order count and a decimal
 * sales amount, copied from the same-named columns.
 */
using Telerik.OpenAccess;

namespace PersistentClasses
{
    [Persistent]
    public class SummaryOfSalesByYear
    {
        private int year;
        /// <summary>
        /// A bigint column value above the int range makes the conversion throw an
        /// OverflowException.
        /// </summary>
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
