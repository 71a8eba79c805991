/*
 * Keys a category object by its categoryID field, which the Persistent attribute names as the
 * identity field; the property only reads and writes that field.
 */
namespace PersistentClasses {
    using Telerik.OpenAccess;
    
    [Telerik.OpenAccess.PersistentAttribute(IdentityField="categoryID")]
    public class Category {
        private int categoryID;
        
        [Telerik.OpenAccess.FieldAliasAttribute("categoryID")]
        public int CategoryID {
            get {
                return this.categoryID;
            }
            set {
                this.categoryID = value;
            }
        }
    }
}
