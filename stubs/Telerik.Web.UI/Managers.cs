// Stand-in for the commercial script and AJAX managers, which can't be had: plain controls that
// render nothing, so the page posts back in full.
using System.Web.UI;

namespace Telerik.Web.UI
{
    public class RadScriptManager : Control
    {
    }

    public class RadAjaxManager : Control
    {
    }
}
