/*
 * Makes a message record (date, sender, receiver, title, text, user id and a linked RadProducts
 * item) persistable through Telerik OpenAccess, with messageId as its identity key. Each public
 * property goes through a static get/set accessor that hands the value to the attached
 * StateManager when one is present, and otherwise reads or writes the private field directly. Each
 * stored field has a fixed slot number that must agree in three places: the FieldInfo array
 * registered by the static constructor, the switch cases in ReplaceField and ProvideField, and the
 * indexes used in the accessors. The state manager is attached through ReplaceStateManager and
 * then ReplaceFlags, and an object with none behaves as a plain in-memory object.
 */
namespace PersistentClasses {
    using System;
    using System.ComponentModel;
    using System.Reflection;
    using Telerik.OpenAccess;
    using Telerik.OpenAccess.SPI;
    using Telerik.OpenAccess.SPI.dataobjects;
    using Telerik.OpenAccess.RT;
    using Telerik.OpenAccess.RT.OID;
    
    
    /// <summary>
    /// The identity field named in the attribute is messageId, which is the value the IntIdentity
    /// object ids below are built from and restored into.
    /// </summary>
    [PersistentAttribute(IdentityField="messageId")]
    public class Messages : PersistenceCapable {
        
        /// <summary>
        /// Slot 1. Its getter reads this field directly and never asks the state manager to load
        /// it.
        /// </summary>
        private int messageId;
        
        private System.DateTime date1;
        
        private string receiver;
        
        private string sender;
        
        private string text;
        
        private string title;
        
        private int userId;
        
        /// <summary>
        /// Slot 2, a reference to another persistent class. Its accessors check only for a state
        /// manager and ignore the flags.
        /// </summary>
        private RadProducts product;
        
        /// <summary>
        /// This field is never assigned, so it keeps the default 0 and every slot index equals its
        /// local number. For example, receiver is 3 + 0 = 3.
        /// </summary>
        private static readonly int OpenAccessEnhancedInheritedFieldCount;
        
        /// <summary>
        /// A null value means the object is detached, and every accessor then falls back to the raw
        /// field. Because the field is not serialized, a deserialized copy always starts detached.
        /// </summary>
        [NonSerialized()]
        protected StateManager OpenAccessEnhancedStateManager;
        
        /// <summary>
        /// The getters only consult the state manager when this is positive, and the setters when
        /// it is non-zero. It is filled only by ReplaceFlags and by the clone, which sets it to 1.
        /// </summary>
        [NonSerialized()]
        protected short OpenAccessEnhancedFlags;
        
        /// <summary>
        /// Set to 8 in the static constructor, which matches the number of registered fields and
        /// switch cases.
        /// </summary>
        private static readonly int OpenAccessEnhancedSlotCount;
        
        /// <summary>
        /// Returns the raw key with no load check, because the key is restored from the object id
        /// when an instance is created.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public static int OpenAccessEnhancedGetmessageId(Messages instance) {
            return instance.messageId;
        }
        
        /// <summary>
        /// Routes the change through the state manager whenever one is attached, with no flags
        /// check. It passes both the old and the new value so the change can be tracked. With no
        /// manager, the value is stored directly.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public static void OpenAccessEnhancedSetmessageId(Messages instance, int value) {
            StateManager stateManager = instance.OpenAccessEnhancedStateManager;
            if (stateManager != null) {
                stateManager.setIntField(instance, 1 + OpenAccessEnhancedInheritedFieldCount, instance.messageId, value);
                return;
            }
            instance.messageId = value;
        }
        
        /// <summary>
        /// Lazy-load pattern shared by the other getters. With positive flags and an attached
        /// manager, slot 0 is checked with isLoaded. If the slot is not loaded, the manager's
        /// getObjectField result is unboxed to DateTime and returned. In every other case the
        /// in-memory field is returned.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public static System.DateTime OpenAccessEnhancedGetdate1(Messages instance) {
            if (instance.OpenAccessEnhancedFlags > 0) {
                StateManager stateManager = instance.OpenAccessEnhancedStateManager;
                if (stateManager != null) {
                    int fieldIndex = 0 + OpenAccessEnhancedInheritedFieldCount;
                    if ( !stateManager.isLoaded(instance, fieldIndex)) return ((System.DateTime)(stateManager.getObjectField(instance, fieldIndex, instance.date1)));
                }
            }
            return instance.date1;
        }
        
        /// <summary>
        /// Any non-zero flag value, including a negative one, sends the write to setObjectField for
        /// slot 0. The getter, by contrast, requires flags greater than zero.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public static void OpenAccessEnhancedSetdate1(Messages instance, System.DateTime value) {
            if (instance.OpenAccessEnhancedFlags != 0) {
                StateManager stateManager = instance.OpenAccessEnhancedStateManager;
                if (stateManager != null) {
                    stateManager.setObjectField(instance, 0 + OpenAccessEnhancedInheritedFieldCount, instance.date1, value);
                    return;
                }
            }
            instance.date1 = value;
        }
        
        /// <summary>
        /// Same lazy-load check as date1, but it uses slot 3 and the string-typed state manager
        /// call.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public static string OpenAccessEnhancedGetreceiver(Messages instance) {
            if (instance.OpenAccessEnhancedFlags > 0) {
                StateManager stateManager = instance.OpenAccessEnhancedStateManager;
                if (stateManager != null) {
                    int fieldIndex = 3 + OpenAccessEnhancedInheritedFieldCount;
                    if ( !stateManager.isLoaded(instance, fieldIndex)) return stateManager.getStringField(instance, fieldIndex, instance.receiver);
                }
            }
            return instance.receiver;
        }
        
        [EditorBrowsable(EditorBrowsableState.Never)]
        public static void OpenAccessEnhancedSetreceiver(Messages instance, string value) {
            if (instance.OpenAccessEnhancedFlags != 0) {
                StateManager stateManager = instance.OpenAccessEnhancedStateManager;
                if (stateManager != null) {
                    stateManager.setStringField(instance, 3 + OpenAccessEnhancedInheritedFieldCount, instance.receiver, value);
                    return;
                }
            }
            instance.receiver = value;
        }
        
        [EditorBrowsable(EditorBrowsableState.Never)]
        public static string OpenAccessEnhancedGetsender(Messages instance) {
            if (instance.OpenAccessEnhancedFlags > 0) {
                StateManager stateManager = instance.OpenAccessEnhancedStateManager;
                if (stateManager != null) {
                    int fieldIndex = 4 + OpenAccessEnhancedInheritedFieldCount;
                    if ( !stateManager.isLoaded(instance, fieldIndex)) return stateManager.getStringField(instance, fieldIndex, instance.sender);
                }
            }
            return instance.sender;
        }
        
        [EditorBrowsable(EditorBrowsableState.Never)]
        public static void OpenAccessEnhancedSetsender(Messages instance, string value) {
            if (instance.OpenAccessEnhancedFlags != 0) {
                StateManager stateManager = instance.OpenAccessEnhancedStateManager;
                if (stateManager != null) {
                    stateManager.setStringField(instance, 4 + OpenAccessEnhancedInheritedFieldCount, instance.sender, value);
                    return;
                }
            }
            instance.sender = value;
        }
        
        [EditorBrowsable(EditorBrowsableState.Never)]
        public static string OpenAccessEnhancedGettext(Messages instance) {
            if (instance.OpenAccessEnhancedFlags > 0) {
                StateManager stateManager = instance.OpenAccessEnhancedStateManager;
                if (stateManager != null) {
                    int fieldIndex = 5 + OpenAccessEnhancedInheritedFieldCount;
                    if ( !stateManager.isLoaded(instance, fieldIndex)) return stateManager.getStringField(instance, fieldIndex, instance.text);
                }
            }
            return instance.text;
        }
        
        [EditorBrowsable(EditorBrowsableState.Never)]
        public static void OpenAccessEnhancedSettext(Messages instance, string value) {
            if (instance.OpenAccessEnhancedFlags != 0) {
                StateManager stateManager = instance.OpenAccessEnhancedStateManager;
                if (stateManager != null) {
                    stateManager.setStringField(instance, 5 + OpenAccessEnhancedInheritedFieldCount, instance.text, value);
                    return;
                }
            }
            instance.text = value;
        }
        
        [EditorBrowsable(EditorBrowsableState.Never)]
        public static string OpenAccessEnhancedGettitle(Messages instance) {
            if (instance.OpenAccessEnhancedFlags > 0) {
                StateManager stateManager = instance.OpenAccessEnhancedStateManager;
                if (stateManager != null) {
                    int fieldIndex = 6 + OpenAccessEnhancedInheritedFieldCount;
                    if ( !stateManager.isLoaded(instance, fieldIndex)) return stateManager.getStringField(instance, fieldIndex, instance.title);
                }
            }
            return instance.title;
        }
        
        [EditorBrowsable(EditorBrowsableState.Never)]
        public static void OpenAccessEnhancedSettitle(Messages instance, string value) {
            if (instance.OpenAccessEnhancedFlags != 0) {
                StateManager stateManager = instance.OpenAccessEnhancedStateManager;
                if (stateManager != null) {
                    stateManager.setStringField(instance, 6 + OpenAccessEnhancedInheritedFieldCount, instance.title, value);
                    return;
                }
            }
            instance.title = value;
        }
        
        /// <summary>
        /// The int slot 7 goes through getIntField, so no unboxing is needed, unlike date1.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public static int OpenAccessEnhancedGetuserId(Messages instance) {
            if (instance.OpenAccessEnhancedFlags > 0) {
                StateManager stateManager = instance.OpenAccessEnhancedStateManager;
                if (stateManager != null) {
                    int fieldIndex = 7 + OpenAccessEnhancedInheritedFieldCount;
                    if ( !stateManager.isLoaded(instance, fieldIndex)) return stateManager.getIntField(instance, fieldIndex, instance.userId);
                }
            }
            return instance.userId;
        }
        
        [EditorBrowsable(EditorBrowsableState.Never)]
        public static void OpenAccessEnhancedSetuserId(Messages instance, int value) {
            if (instance.OpenAccessEnhancedFlags != 0) {
                StateManager stateManager = instance.OpenAccessEnhancedStateManager;
                if (stateManager != null) {
                    stateManager.setIntField(instance, 7 + OpenAccessEnhancedInheritedFieldCount, instance.userId, value);
                    return;
                }
            }
            instance.userId = value;
        }
        
        /// <summary>
        /// Skips the flags test, so a loaded-state check happens whenever a manager is attached.
        /// The object returned by the manager is cast to RadProducts.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public static RadProducts OpenAccessEnhancedGetproduct(Messages instance) {
            StateManager stateManager = instance.OpenAccessEnhancedStateManager;
            if (stateManager != null) {
                int fieldIndex = 2 + OpenAccessEnhancedInheritedFieldCount;
                if ( !stateManager.isLoaded(instance, fieldIndex)) return ((RadProducts)(stateManager.getObjectField(instance, fieldIndex, instance.product)));
            }
            return instance.product;
        }
        
        /// <summary>
        /// With a manager attached, the write always goes through setObjectField for slot 2
        /// whatever the flags are.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public static void OpenAccessEnhancedSetproduct(Messages instance, RadProducts value) {
            StateManager stateManager = instance.OpenAccessEnhancedStateManager;
            if (stateManager != null) {
                stateManager.setObjectField(instance, 2 + OpenAccessEnhancedInheritedFieldCount, instance.product, value);
                return;
            }
            instance.product = value;
        }
        
        /// <summary>
        /// The parameterless constructor is used by both NewInstance overloads and by the prototype
        /// instance passed at registration.
        /// </summary>
        public Messages() {
        }
        
        /// <summary>
        /// Every public property forwards to its static accessor, so state-manager tracking applies
        /// equally to code that calls the accessors directly.
        /// </summary>
        [FieldAliasAttribute("messageId")]
        public int MessageId {
            get {
                return OpenAccessEnhancedGetmessageId(this);
            }
            set {
                OpenAccessEnhancedSetmessageId(this, value);
            }
        }
        
        [FieldAliasAttribute("date1")]
        public System.DateTime Date1 {
            get {
                return OpenAccessEnhancedGetdate1(this);
            }
            set {
                OpenAccessEnhancedSetdate1(this, value);
            }
        }
        
        [FieldAliasAttribute("receiver")]
        public string Receiver {
            get {
                return OpenAccessEnhancedGetreceiver(this);
            }
            set {
                OpenAccessEnhancedSetreceiver(this, value);
            }
        }
        
        [FieldAliasAttribute("sender")]
        public string Sender {
            get {
                return OpenAccessEnhancedGetsender(this);
            }
            set {
                OpenAccessEnhancedSetsender(this, value);
            }
        }
        
        [FieldAliasAttribute("text")]
        public string Text {
            get {
                return OpenAccessEnhancedGettext(this);
            }
            set {
                OpenAccessEnhancedSettext(this, value);
            }
        }
        
        [FieldAliasAttribute("title")]
        public string Title {
            get {
                return OpenAccessEnhancedGettitle(this);
            }
            set {
                OpenAccessEnhancedSettitle(this, value);
            }
        }
        
        [FieldAliasAttribute("userId")]
        public int UserId {
            get {
                return OpenAccessEnhancedGetuserId(this);
            }
            set {
                OpenAccessEnhancedSetuserId(this, value);
            }
        }
        
        [FieldAliasAttribute("product")]
        public RadProducts Product {
            get {
                return OpenAccessEnhancedGetproduct(this);
            }
            set {
                OpenAccessEnhancedSetproduct(this, value);
            }
        }
        
        /// <summary>
        /// A detached object reports false. Otherwise the answer comes from the state manager, as
        /// it does for the IsTransactional, IsNew and IsDeleted methods that follow.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public bool OpenAccessEnhancedIsPersistent() {
            if ( ((this.OpenAccessEnhancedStateManager == null)
                        == true)) return false;
            return this.OpenAccessEnhancedStateManager.isPersistent(this);
        }
        
        [EditorBrowsable(EditorBrowsableState.Never)]
        public bool OpenAccessEnhancedIsTransactional() {
            if ( ((this.OpenAccessEnhancedStateManager == null)
                        == true)) return false;
            return this.OpenAccessEnhancedStateManager.isTransactional(this);
        }
        
        [EditorBrowsable(EditorBrowsableState.Never)]
        public bool OpenAccessEnhancedIsNew() {
            if ( ((this.OpenAccessEnhancedStateManager == null)
                        == true)) return false;
            return this.OpenAccessEnhancedStateManager.isNew(this);
        }
        
        /// <summary>
        /// The field is identified by its name string rather than by slot index. A detached object
        /// is never dirty.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public bool OpenAccessEnhancedIsDirty(string fieldName) {
            if ( ((this.OpenAccessEnhancedStateManager == null)
                        == true)) return false;
            return this.OpenAccessEnhancedStateManager.isDirty(this, fieldName);
        }
        
        [EditorBrowsable(EditorBrowsableState.Never)]
        public bool OpenAccessEnhancedIsDeleted() {
            if ( ((this.OpenAccessEnhancedStateManager == null)
                        == true)) return false;
            return this.OpenAccessEnhancedStateManager.isDeleted(this);
        }
        
        /// <summary>
        /// Does nothing when no state manager is attached, so marking a field dirty has no effect
        /// on a transient object.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public void OpenAccessEnhancedMakeDirty(string fieldName) {
            if ( ((this.OpenAccessEnhancedStateManager == null) != true)) this.OpenAccessEnhancedStateManager.makeDirty(this, fieldName);
        }
        
        /// <summary>
        /// Returns null for a detached object, as the two object-id getters below also do.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public IPersistenceManager OpenAccessEnhancedGetPersistenceManager() {
            if ( ((this.OpenAccessEnhancedStateManager == null)
                        == true)) return null;
            return this.OpenAccessEnhancedStateManager.GetPersistenceManager(this);
        }
        
        [EditorBrowsable(EditorBrowsableState.Never)]
        public object OpenAccessEnhancedGetObjectId() {
            if ( ((this.OpenAccessEnhancedStateManager == null)
                        == true)) return null;
            return this.OpenAccessEnhancedStateManager.getObjectId(this);
        }
        
        [EditorBrowsable(EditorBrowsableState.Never)]
        public object OpenAccessEnhancedGetTransactionalObjectId() {
            if ( ((this.OpenAccessEnhancedStateManager == null)
                        == true)) return null;
            return this.OpenAccessEnhancedStateManager.getTransactionalObjectId(this);
        }
        
        /// <summary>
        /// The first attachment stores sm directly. When a manager is already present, that
        /// manager's replacingStateManager result becomes the new one, so the current manager
        /// decides what replaces it.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public virtual void OpenAccessEnhancedReplaceStateManager(StateManager sm) {
            if ( ((this.OpenAccessEnhancedStateManager == null)
                        != true)) this.OpenAccessEnhancedStateManager = this.OpenAccessEnhancedStateManager.replacingStateManager(this, sm); else this.OpenAccessEnhancedStateManager = sm;
        }
        
        /// <summary>
        /// Pulls one slot's value from the state manager into the private field, bypassing the
        /// setters so that the write is not recorded as a change.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public virtual void OpenAccessEnhancedReplaceField(int index) {
            switch (index - OpenAccessEnhancedInheritedFieldCount) {
                case 0:
                    object fieldValue = this.OpenAccessEnhancedStateManager.replacingObjectField(this, index);
                    // DateTime is a value type, so unboxing a null would throw a
                    // NullReferenceException. On null, the previous date is kept.
                    if (fieldValue != null) {
                        this.date1 = ((System.DateTime)(fieldValue));
                    }
                    break;
                case 1:
                    this.messageId = this.OpenAccessEnhancedStateManager.replacingIntField(this, index);
                    break;
                case 2:
                    this.product = ((RadProducts)(this.OpenAccessEnhancedStateManager.replacingObjectField(this, index)));
                    break;
                case 3:
                    this.receiver = this.OpenAccessEnhancedStateManager.replacingStringField(this, index);
                    break;
                case 4:
                    this.sender = this.OpenAccessEnhancedStateManager.replacingStringField(this, index);
                    break;
                case 5:
                    this.text = this.OpenAccessEnhancedStateManager.replacingStringField(this, index);
                    break;
                case 6:
                    this.title = this.OpenAccessEnhancedStateManager.replacingStringField(this, index);
                    break;
                case 7:
                    this.userId = this.OpenAccessEnhancedStateManager.replacingIntField(this, index);
                    break;
                // Any index outside the 8 slots, after the inherited offset is subtracted, ends up
                // here.
                default:
                    throw new MemberAccessException("Internal error: struct slot access (replaceField_invalidSlotNumber, slot=-1)");
            }
        }
        
        /// <summary>
        /// The reverse of ReplaceField: it hands the current raw field value for one slot to the
        /// state manager, using the same slot-to-field mapping.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public virtual void OpenAccessEnhancedProvideField(int index) {
            switch (index - OpenAccessEnhancedInheritedFieldCount) {
                case 0:
                    this.OpenAccessEnhancedStateManager.providedObjectField(this, index, this.date1);
                    break;
                case 1:
                    this.OpenAccessEnhancedStateManager.providedIntField(this, index, this.messageId);
                    break;
                case 2:
                    this.OpenAccessEnhancedStateManager.providedObjectField(this, index, this.product);
                    break;
                case 3:
                    this.OpenAccessEnhancedStateManager.providedStringField(this, index, this.receiver);
                    break;
                case 4:
                    this.OpenAccessEnhancedStateManager.providedStringField(this, index, this.sender);
                    break;
                case 5:
                    this.OpenAccessEnhancedStateManager.providedStringField(this, index, this.text);
                    break;
                case 6:
                    this.OpenAccessEnhancedStateManager.providedStringField(this, index, this.title);
                    break;
                case 7:
                    this.OpenAccessEnhancedStateManager.providedIntField(this, index, this.userId);
                    break;
                default:
                    throw new MemberAccessException("Internal error: struct slot access (provideField_invalidSlotNumber, slot=-1)");
            }
        }
        
        [EditorBrowsable(EditorBrowsableState.Never)]
        public virtual void OpenAccessEnhancedCopyField(int index) {
        }
        
        [EditorBrowsable(EditorBrowsableState.Never)]
        public void OpenAccessEnhancedPreSerialize() {
            if ( ((this.OpenAccessEnhancedStateManager == null) != true)) this.OpenAccessEnhancedStateManager.preSerialize(this);
        }
        
        /// <summary>
        /// Called after a state manager is attached. Without one, the flags stay as they were, and
        /// a fresh instance then keeps 0, so lazy loading stays disabled.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public virtual void OpenAccessEnhancedReplaceFlags() {
            if ( ((this.OpenAccessEnhancedStateManager == null) != true)) this.OpenAccessEnhancedFlags = this.OpenAccessEnhancedStateManager.replacingFlags(this);
        }
        
        /// <summary>
        /// Replaces the slots in array order. An invalid index throws partway through and leaves
        /// the earlier slots already replaced. An empty array does nothing.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public void OpenAccessEnhancedReplaceFields(int[] indexes) {
            for (int i = 0; (i < indexes.Length); i = (i + 1)) {
                this.OpenAccessEnhancedReplaceField(indexes[i]);
            }
        }
        
        /// <summary>
        /// Same loop as ReplaceFields, but each slot's value is sent to the state manager instead
        /// of read from it.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public void OpenAccessEnhancedProvideFields(int[] indexes) {
            for (int i = 0; (i < indexes.Length); i = (i + 1)) {
                this.OpenAccessEnhancedProvideField(indexes[i]);
            }
        }
        
        [EditorBrowsable(EditorBrowsableState.Never)]
        public void OpenAccessEnhancedCopyFields(object obj, int[] indexes) {
        }
        
        /// <summary>
        /// Registers the type once per AppDomain before first use, passing the field list, no base
        /// class and a prototype instance.
        /// </summary>
        static Messages() {
            OpenAccessEnhancedSlotCount = 8;
            // The array position is the slot number, which is why the fields are ordered date1,
            // messageId, product, receiver, sender, text, title, userId. Renaming a field makes
            // GetField return null for that slot.
            FieldInfo[] fields = new FieldInfo[8];
            fields[0] = typeof(Messages).GetField("date1", BindingFlags.Instance|BindingFlags.NonPublic);
            fields[1] = typeof(Messages).GetField("messageId", BindingFlags.Instance|BindingFlags.NonPublic);
            fields[2] = typeof(Messages).GetField("product", BindingFlags.Instance|BindingFlags.NonPublic);
            fields[3] = typeof(Messages).GetField("receiver", BindingFlags.Instance|BindingFlags.NonPublic);
            fields[4] = typeof(Messages).GetField("sender", BindingFlags.Instance|BindingFlags.NonPublic);
            fields[5] = typeof(Messages).GetField("text", BindingFlags.Instance|BindingFlags.NonPublic);
            fields[6] = typeof(Messages).GetField("title", BindingFlags.Instance|BindingFlags.NonPublic);
            fields[7] = typeof(Messages).GetField("userId", BindingFlags.Instance|BindingFlags.NonPublic);
            // No persistent base class, so there are no inherited slots, which is consistent with
            // the zero offset.
            Type baseClass = null;
            Telerik.OpenAccess.RT.PersistentClassesRegistry.RegisterType(typeof(Messages), fields, baseClass, new Messages());
        }
        
        /// <summary>
        /// Returns 8 + 0 = 8, the local slots plus any inherited ones.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public static int OpenAccessEnhancedGetManagedFieldCount() {
            return 8 + OpenAccessEnhancedInheritedFieldCount;
        }
        
        [EditorBrowsable(EditorBrowsableState.Never)]
        public virtual void OpenAccessEnhancedCopyKeyFieldsToObjectId(ObjectIdFieldSupplier fieldSupplier, object oid) {
        }
        
        /// <summary>
        /// Always throws a MemberAccessException. The cast runs first, so an argument that is not
        /// an IntIdentity raises an InvalidCastException instead.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public virtual void OpenAccessEnhancedCopyKeyFieldsToObjectId(object oid) {
            IntIdentity identity = ((IntIdentity)(oid));
            throw new System.MemberAccessException("Called CopyKeyFieldsToOjectId with Single Field Id.");
        }
        
        [EditorBrowsable(EditorBrowsableState.Never)]
        public virtual void OpenAccessEnhancedCopyKeyFieldsFromObjectId(ObjectIdFieldConsumer fc, object oid) {
        }
        
        /// <summary>
        /// Writes the key straight into messageId without going through the setter, so no change is
        /// reported to the state manager.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        protected virtual void OpenAccessEnhancedCopyKeyFieldsFromObjectId(object oid) {
            IntIdentity identity = ((IntIdentity)(oid));
            this.messageId = identity.getKey();
        }
        
        /// <summary>
        /// Builds an id from the current in-memory key, for example IntIdentity(Messages, 42) when
        /// messageId is 42.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public virtual object OpenAccessEnhancedNewObjectIdInstance() {
            return new IntIdentity(typeof(Messages), this.messageId);
        }
        
        /// <summary>
        /// Passes the string form to the IntIdentity constructor together with this type.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public virtual object OpenAccessEnhancedNewObjectIdInstance(string str) {
            return new IntIdentity(typeof(Messages), str);
        }
        
        /// <summary>
        /// Creates an instance bound to a manager and a known id. The order matters: the manager
        /// must be attached before ReplaceFlags can read flags from it, and then the key is copied
        /// in from oid.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public virtual PersistenceCapable OpenAccessEnhancedNewInstance(StateManager sm, object oid) {
            Messages result = new Messages();
            result.OpenAccessEnhancedReplaceStateManager(sm);
            result.OpenAccessEnhancedReplaceFlags();
            result.OpenAccessEnhancedCopyKeyFieldsFromObjectId(oid);
            return result;
        }
        
        /// <summary>
        /// Same setup as the overload above but leaves messageId at 0, because no id is supplied.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        public virtual PersistenceCapable OpenAccessEnhancedNewInstance(StateManager sm) {
            Messages result = new Messages();
            result.OpenAccessEnhancedReplaceStateManager(sm);
            result.OpenAccessEnhancedReplaceFlags();
            return result;
        }
        
        /// <summary>
        /// Produces a detached shallow copy. The product reference is shared with the original, and
        /// with flags 1 and a null manager, the copy's accessors use its raw fields.
        /// </summary>
        [EditorBrowsable(EditorBrowsableState.Never)]
        protected virtual object OpenAccessEnhancedMemberwiseClone() {
            // Lets an attached state manager run its pre-serialization step before the fields are
            // copied.
            this.OpenAccessEnhancedPreSerialize();
            Messages result = ((Messages)(this.MemberwiseClone()));
            result.OpenAccessEnhancedFlags = 1;
            result.OpenAccessEnhancedStateManager = null;
            return result;
        }
    }
}
