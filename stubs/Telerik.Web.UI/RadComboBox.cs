// Stand-in for the commercial combo box, which can't be had: a DropDownList whose
// SelectedIndexChanged hands its handler a RadComboBoxSelectedIndexChangedEventArgs.
using System;
using System.Web.UI.WebControls;

namespace Telerik.Web.UI
{
    public delegate void RadComboBoxSelectedIndexChangedEventHandler(object sender, RadComboBoxSelectedIndexChangedEventArgs e);

    public class RadComboBoxSelectedIndexChangedEventArgs : EventArgs
    {
    }

    public class RadComboBox : DropDownList
    {
        public new event RadComboBoxSelectedIndexChangedEventHandler SelectedIndexChanged;

        protected override void OnSelectedIndexChanged(EventArgs e)
        {
            base.OnSelectedIndexChanged(e);
            if (this.SelectedIndexChanged != null)
            {
                this.SelectedIndexChanged(this, new RadComboBoxSelectedIndexChangedEventArgs());
            }
        }
    }
}
