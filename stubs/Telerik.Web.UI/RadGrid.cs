// Stand-in for the commercial grid, which can't be had: a GridView that makes its columns from the
// rows' properties and raises NeedDataSource whenever it needs its rows: on the first load, on
// Rebind and on a page change.
using System;
using System.Web.UI.WebControls;

namespace Telerik.Web.UI
{
    public delegate void GridNeedDataSourceEventHandler(object sender, GridNeedDataSourceEventArgs e);

    public class GridNeedDataSourceEventArgs : EventArgs
    {
    }

    public class RadGrid : GridView
    {
        public event GridNeedDataSourceEventHandler NeedDataSource;

        public int CurrentPageIndex
        {
            get
            {
                return this.PageIndex;
            }
            set
            {
                this.PageIndex = value;
            }
        }

        public void Rebind()
        {
            if (this.NeedDataSource != null)
            {
                this.NeedDataSource(this, new GridNeedDataSourceEventArgs());
            }
            this.DataBind();
        }

        /// <summary>
        /// Nullable values, such as a date not yet known, get their columns as well.
        /// </summary>
        public override bool IsBindableType(Type type)
        {
            return base.IsBindableType(Nullable.GetUnderlyingType(type) ?? type);
        }

        protected override void OnLoad(EventArgs e)
        {
            base.OnLoad(e);
            if (!this.Page.IsPostBack)
            {
                this.Rebind();
            }
        }

        protected override void OnPageIndexChanging(GridViewPageEventArgs e)
        {
            this.PageIndex = e.NewPageIndex;
            this.Rebind();
        }
    }
}
