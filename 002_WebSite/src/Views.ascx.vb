' User control that lets the user choose a database view from a combo box and shows its rows in a
' grid. Page_Init fills a map from view keys to captions and binds it to the combo box. A change
' of selection, or the grid asking for data, runs BindViewData, which turns the selected key into
' an OQL query and gives the result list to the grid.
Imports Telerik.Web.UI
Imports Telerik.OpenAccess

Public Class Views
    Inherits System.Web.UI.UserControl

    Private viewItemsList As IDictionary(Of String, String) = New Dictionary(Of String, String)

    Protected Sub Page_Init(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Order matters here: the combo box binds to the dictionary, so the list must be filled
        ' first.
        Me.InitViewList()
        Me.InitComboBox()
    End Sub

    Private Sub InitViewList()
        ' Keys must be unique or Add throws, and each key is also the prefix of an extent name in
        ' BindViewData.
        Me.viewItemsList.Add("AlphabeticalListOfProduct", "Alphabetical list of product")
        Me.viewItemsList.Add("CategorySalesFor1997", "Category Sales for 1997")
        Me.viewItemsList.Add("CurrentProductList", "Current Product list")
        Me.viewItemsList.Add("CustomerAndSuppliersByCity", "Customer and Suppliers by City")
        Me.viewItemsList.Add("Invoice", "Invoices")
        Me.viewItemsList.Add("OrderDetailsExtended", "Order Details Extended")
        Me.viewItemsList.Add("OrderSubtotal", "Order Subtotal")
        Me.viewItemsList.Add("OrdersQry", "Orders Qry")
        Me.viewItemsList.Add("ProductSalesFor1997", "Product Sales for 1997")
        Me.viewItemsList.Add("ProductsAboveAveragePrice", "Products Above Average Price")
        Me.viewItemsList.Add("ProductsByCategory", "Products by Category")
        Me.viewItemsList.Add("QuarterlyOrder", "Quarterly Order")
        Me.viewItemsList.Add("SalesTotalsByAmount", "Sales Totals by Amount")
        Me.viewItemsList.Add("SalesByCategory", "Sales by Category")
        Me.viewItemsList.Add("SummaryOfSalesByQuarter", "Summary of Sales by Quarter")
        Me.viewItemsList.Add("SummaryOfSalesByYear", "Summary of Sales by Year")
    End Sub

    Private Sub InitComboBox()
        Me.RadComboBox1.DataSource = Me.viewItemsList
        ' The dictionary binds as KeyValuePair items, so captions become the item text and keys
        ' become the item values.
        Me.RadComboBox1.DataTextField = "Value"
        Me.RadComboBox1.DataValueField = "Key"
        Me.RadComboBox1.DataBind()
    End Sub

    Protected Sub OnSelectedIndexChanged(ByVal o As Object, ByVal e As Telerik.Web.UI.RadComboBoxSelectedIndexChangedEventArgs)
        ' Going back to the first page stops a newly chosen view, which may have fewer rows, from
        ' opening at a stale page index.
        RadGrid1.CurrentPageIndex = 0
        Me.BindViewData()
        RadGrid1.Rebind()
    End Sub

    Private Sub BindViewData()
        Dim SelectedValue As String = RadComboBox1.SelectedItem.Value
        ' Only keys from the list reach the query text; otherwise the grid keeps its current data
        ' source.
        If SelectedValue Is Nothing OrElse Not Me.viewItemsList.ContainsKey(SelectedValue) Then
            Return
        End If
        Dim objectScope As IObjectScope = PersistentClasses.ScopeFactory.GetScope(System.Web.HttpContext.Current)
        ' For example, the key Invoice gives "SELECT * FROM InvoiceExtent".
        Dim oqlString As String = String.Format("SELECT * FROM {0}Extent", SelectedValue)
        Dim queryResult As IQueryResult = objectScope.GetOqlQuery(oqlString).Execute()
        RadGrid1.DataSource = queryResult.ToList()
    End Sub

    ''' <summary>
    ''' The grid raises this when it needs data, for example on paging, so the query runs again for
    ''' the current combo selection.
    ''' </summary>
    Protected Sub OnNeedDataSource(ByVal source As Object, ByVal e As Telerik.Web.UI.GridNeedDataSourceEventArgs)
        Me.BindViewData()
    End Sub

End Class
