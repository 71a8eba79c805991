/*
 * Holds one product's persisted state for Telerik OpenAccess. Ten private fields carry the data,
 * and each public property reads or writes its matching field directly, with no checks or side
 * effects. Attributes on the class and on every property tie the stored fields to the object's
 * identity and to the property names. Two fields hold references to a Category and a Supplier
 * object rather than their ids.
 */
namespace PersistentClasses {
    using Telerik.OpenAccess;
    
    /// <summary>
    /// IdentityField names productID as the field OpenAccess uses as each Product's identity.
    /// </summary>
    [Telerik.OpenAccess.PersistentAttribute(IdentityField="productID")]
    public class Product {
        private int productID;
        private bool discontinued;
        private string productName;
        private string quantityPerUnit;
        private short reorderLevel;
        private decimal unitPrice;
        private short unitsInStock;
        private short unitsOnOrder;
        private Category category;
        private Supplier supplier;
        
        /// <summary>
        /// Leaves every field at its default (0, false or null), so a new Product has no Category
        /// or Supplier until they are assigned.
        /// </summary>
        public Product() {
        }
        
        /// <summary>
        /// The alias string must name the private field behind this property, so it has to change
        /// with the field if either is renamed.
        /// </summary>
        [Telerik.OpenAccess.FieldAliasAttribute("productID")]
        public int ProductID {
            get {
                return this.productID;
            }
            set {
                this.productID = value;
            }
        }
        
        [Telerik.OpenAccess.FieldAliasAttribute("discontinued")]
        public bool Discontinued {
            get {
                return this.discontinued;
            }
            set {
                this.discontinued = value;
            }
        }
        
        [Telerik.OpenAccess.FieldAliasAttribute("productName")]
        public string ProductName {
            get {
                return this.productName;
            }
            set {
                this.productName = value;
            }
        }
        
        [Telerik.OpenAccess.FieldAliasAttribute("quantityPerUnit")]
        public string QuantityPerUnit {
            get {
                return this.quantityPerUnit;
            }
            set {
                this.quantityPerUnit = value;
            }
        }
        
        [Telerik.OpenAccess.FieldAliasAttribute("reorderLevel")]
        public short ReorderLevel {
            get {
                return this.reorderLevel;
            }
            set {
                this.reorderLevel = value;
            }
        }
        
        [Telerik.OpenAccess.FieldAliasAttribute("unitPrice")]
        public decimal UnitPrice {
            get {
                return this.unitPrice;
            }
            set {
                // The setter takes any decimal, negative values included.
                this.unitPrice = value;
            }
        }
        
        [Telerik.OpenAccess.FieldAliasAttribute("unitsInStock")]
        public short UnitsInStock {
            get {
                return this.unitsInStock;
            }
            set {
                // As a short, the stock count ranges from -32768 to 32767, and the setter checks
                // neither range nor sign.
                this.unitsInStock = value;
            }
        }
        
        [Telerik.OpenAccess.FieldAliasAttribute("unitsOnOrder")]
        public short UnitsOnOrder {
            get {
                return this.unitsOnOrder;
            }
            set {
                this.unitsOnOrder = value;
            }
        }
        
        [Telerik.OpenAccess.FieldAliasAttribute("category")]
        public Category Category {
            get {
                return this.category;
            }
            set {
                // Assigning null leaves the product without a category.
                this.category = value;
            }
        }
        
        [Telerik.OpenAccess.FieldAliasAttribute("supplier")]
        public Supplier Supplier {
            get {
                return this.supplier;
            }
            set {
                this.supplier = value;
            }
        }
    }
}
