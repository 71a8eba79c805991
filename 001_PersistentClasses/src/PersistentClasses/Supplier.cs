/*
 * Keys a supplier object by its supplierID field, which the Persistent attribute names as the
 * identity field; the property only reads and writes that field.
 */
namespace PersistentClasses {
    using Telerik.OpenAccess;
    
    [Telerik.OpenAccess.PersistentAttribute(IdentityField="supplierID")]
    public class Supplier {
        private int supplierID;
        
        [Telerik.OpenAccess.FieldAliasAttribute("supplierID")]
        public int SupplierID {
            get {
                return this.supplierID;
            }
            set {
                this.supplierID = value;
            }
        }
    }
}
