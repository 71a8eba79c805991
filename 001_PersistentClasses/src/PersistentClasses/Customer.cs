/*
 * Defines a customer record whose persisted state is held in plain private fields and whose public
 * properties route every read and write through static accessor helpers. When an instance has no
 * state manager attached, the helpers read and write the fields directly. Once a state manager is
 * attached, reads of unloaded fields and all writes are delegated to it. Each field has a fixed
 * slot number, shared by the static registration, the replace/provide switches and the accessor
 * helpers, and these must stay in step. Identity is a single string key taken from customerID.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using Telerik.OpenAccess;
using Telerik.OpenAccess.SPI.dataobjects;
	
namespace PersistentClasses {

	#pragma warning disable 675,649,169

	// Declares customerID as the identity field, which matches the StringIdentity objects built
	// and read by the object-id methods further down.
	[Persistent(IdentityField = "customerID")]
	#pragma warning restore 675

	public class Customer : PersistenceCapable
	{
	#region Constructors
	#pragma warning disable 675
		/// <summary>
		/// Registers the type once, before first use, passing the field table, no base type and a
		/// freshly built instance to the persistence registry.
		/// </summary>
		static Customer () {
			// Fourteen slots, equal to the fields array length below and to the count returned by
			// OpenAccessEnhancedGetManagedFieldCount.
			OpenAccessEnhancedSlotCount = 14;
			// The array position of each field is its slot number. The order is alphabetical by
			// field name and must match the case numbers in ReplaceField/ProvideField and the
			// constants in each accessor; for example, slot 7 is customerID in all three places.
			System.Reflection.FieldInfo[] fields = new System.Reflection.FieldInfo[14];
			fields[0] = typeof(Customer).GetField("address", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic);
			fields[1] = typeof(Customer).GetField("bool1", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic);
			fields[2] = typeof(Customer).GetField("city", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic);
			fields[3] = typeof(Customer).GetField("companyName", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic);
			fields[4] = typeof(Customer).GetField("contactName", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic);
			fields[5] = typeof(Customer).GetField("contactTitle", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic);
			fields[6] = typeof(Customer).GetField("country", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic);
			fields[7] = typeof(Customer).GetField("customerID", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic);
			fields[8] = typeof(Customer).GetField("demographics", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic);
			fields[9] = typeof(Customer).GetField("fax", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic);
			fields[10] = typeof(Customer).GetField("orders", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic);
			fields[11] = typeof(Customer).GetField("phone", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic);
			fields[12] = typeof(Customer).GetField("postalCode", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic);
			fields[13] = typeof(Customer).GetField("region", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic);
			Type baseType = null;
			// A null base type registers Customer as a root type, which is consistent with
			// OpenAccessEnhancedInheritedFieldCount staying 0.
			global::Telerik.OpenAccess.RT.PersistentClassesRegistry.RegisterType(typeof (Customer), fields, baseType, new Customer());
		}

		/// <summary>
		/// Parameterless constructor, called by the static registration and by both
		/// OpenAccessEnhancedNewInstance overloads.
		/// </summary>
		public Customer()
		#pragma warning restore 675
		 {
		}
	#endregion
	#region Public Managed Properties
	#pragma warning disable 675,649

		#region CustomerID
		/// <summary>
		/// Backing field for the string key. It is slot 7 and is also written directly from an
		/// object id in OpenAccessEnhancedCopyKeyFieldsFromObjectId.
		/// </summary>
		private string customerID;
		[FieldAlias(@"customerID")]
		public string CustomerID 
		{
			// Unlike the other scalar getters, this reads the field directly through
			// OpenAccessEnhancedGetcustomerID, with no lazy load from the state manager.
			get 
			{
				return PersistentClasses.Customer.OpenAccessEnhancedGetcustomerID(this);
			}
			// The setter routes through the state manager whenever one is attached, without
			// checking OpenAccessEnhancedFlags.
			set 
			{
				PersistentClasses.Customer.OpenAccessEnhancedSetcustomerID(this,value);
			}
		}
		#endregion

		#region Address
		private string address;
		[FieldAlias(@"address")]
		public string Address 
		{
			get 
			{
				return PersistentClasses.Customer.OpenAccessEnhancedGetaddress(this);
			}
			set 
			{
				PersistentClasses.Customer.OpenAccessEnhancedSetaddress(this,value);
			}
		}
		#endregion

		#region Bool1
		private bool bool1;
		[FieldAlias(@"bool1")]
		public bool Bool1 
		{
			get 
			{
				return PersistentClasses.Customer.OpenAccessEnhancedGetbool1(this);
			}
			set 
			{
				PersistentClasses.Customer.OpenAccessEnhancedSetbool1(this,value);
			}
		}
		#endregion

		#region City
		private string city;
		[FieldAlias(@"city")]
		public string City 
		{
			get 
			{
				return PersistentClasses.Customer.OpenAccessEnhancedGetcity(this);
			}
			set 
			{
				PersistentClasses.Customer.OpenAccessEnhancedSetcity(this,value);
			}
		}
		#endregion

		#region CompanyName
		private string companyName;
		[FieldAlias(@"companyName")]
		public string CompanyName 
		{
			get 
			{
				return PersistentClasses.Customer.OpenAccessEnhancedGetcompanyName(this);
			}
			set 
			{
				PersistentClasses.Customer.OpenAccessEnhancedSetcompanyName(this,value);
			}
		}
		#endregion

		#region ContactName
		private string contactName;
		[FieldAlias(@"contactName")]
		public string ContactName 
		{
			get 
			{
				return PersistentClasses.Customer.OpenAccessEnhancedGetcontactName(this);
			}
			set 
			{
				PersistentClasses.Customer.OpenAccessEnhancedSetcontactName(this,value);
			}
		}
		#endregion

		#region ContactTitle
		private string contactTitle;
		[FieldAlias(@"contactTitle")]
		public string ContactTitle 
		{
			get 
			{
				return PersistentClasses.Customer.OpenAccessEnhancedGetcontactTitle(this);
			}
			set 
			{
				PersistentClasses.Customer.OpenAccessEnhancedSetcontactTitle(this,value);
			}
		}
		#endregion

		#region Country
		private string country;
		[FieldAlias(@"country")]
		public string Country 
		{
			get 
			{
				return PersistentClasses.Customer.OpenAccessEnhancedGetcountry(this);
			}
			set 
			{
				PersistentClasses.Customer.OpenAccessEnhancedSetcountry(this,value);
			}
		}
		#endregion

		#region Demographics
		/// <summary>
		/// Starts as an empty list rather than null for a new, unattached customer.
		/// OpenAccessEnhancedReplaceField can later overwrite it with whatever object the state
		/// manager supplies for slot 8.
		/// </summary>
		[DependAttribute()]
		#pragma warning restore 675
		private IList<PersistentClasses.CustomerDemographic> demographics = new System.Collections.Generic.List<PersistentClasses.CustomerDemographic>();
		[FieldAlias(@"demographics")]
		public IList<PersistentClasses.CustomerDemographic> Demographics 
		{
			// Exposes no setter, so callers change the collection in place; only
			// OpenAccessEnhancedSetdemographics can replace the list itself.
			get 
			{
				return PersistentClasses.Customer.OpenAccessEnhancedGetdemographics(this);
			}
		}
		#endregion

		#region Fax
		private string fax;
		[FieldAlias(@"fax")]
		public string Fax 
		{
			get 
			{
				return PersistentClasses.Customer.OpenAccessEnhancedGetfax(this);
			}
			set 
			{
				PersistentClasses.Customer.OpenAccessEnhancedSetfax(this,value);
			}
		}
		#endregion

		#region Orders
		/// <summary>
		/// Starts as an empty list for a new customer and is slot 10. It can be swapped by the
		/// state manager through OpenAccessEnhancedReplaceField.
		/// </summary>
		[DependAttribute()]
		#pragma warning restore 675
		private IList<PersistentClasses.Order> orders = new System.Collections.Generic.List<PersistentClasses.Order>();
		[FieldAlias(@"orders")]
		public IList<PersistentClasses.Order> Orders 
		{
			// Read-only property, like Demographics; the list is modified through the returned
			// reference.
			get 
			{
				return PersistentClasses.Customer.OpenAccessEnhancedGetorders(this);
			}
		}
		#endregion

		#region Phone
		private string phone;
		[FieldAlias(@"phone")]
		public string Phone 
		{
			get 
			{
				return PersistentClasses.Customer.OpenAccessEnhancedGetphone(this);
			}
			set 
			{
				PersistentClasses.Customer.OpenAccessEnhancedSetphone(this,value);
			}
		}
		#endregion

		#region PostalCode
		private string postalCode;
		[FieldAlias(@"postalCode")]
		public string PostalCode 
		{
			get 
			{
				return PersistentClasses.Customer.OpenAccessEnhancedGetpostalCode(this);
			}
			set 
			{
				PersistentClasses.Customer.OpenAccessEnhancedSetpostalCode(this,value);
			}
		}
		#endregion

		#region Region
		private string region;
		[FieldAlias(@"region")]
		public string Region 
		{
			get 
			{
				return PersistentClasses.Customer.OpenAccessEnhancedGetregion(this);
			}
			set 
			{
				PersistentClasses.Customer.OpenAccessEnhancedSetregion(this,value);
			}
		}
		#endregion
	#endregion
	#region PersistenceCapable implementation and related members

		/// <summary>
		/// Each state query below returns false, or null for the object-returning ones, when no
		/// state manager is attached. A customer made with new and never attached therefore reports
		/// itself as not persistent, not new and not dirty.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool OpenAccessEnhancedIsPersistent() {
#pragma warning disable 162
			if (this.OpenAccessEnhancedStateManager == null)
				return false;
			return this.OpenAccessEnhancedStateManager.isPersistent(this);
#pragma warning restore 162
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool OpenAccessEnhancedIsTransactional() {
#pragma warning disable 162
			if (this.OpenAccessEnhancedStateManager == null)
				return false;
			return this.OpenAccessEnhancedStateManager.isTransactional(this);
#pragma warning restore 162
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool OpenAccessEnhancedIsNew() {
#pragma warning disable 162
			if (this.OpenAccessEnhancedStateManager == null)
				return false;
			return this.OpenAccessEnhancedStateManager.isNew(this);
#pragma warning restore 162
		}
		/// <summary>
		/// memberName is passed through unchanged; the state manager decides how it maps to a slot.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool OpenAccessEnhancedIsDirty(string memberName) {
#pragma warning disable 162
			if (this.OpenAccessEnhancedStateManager == null)
				return false;
			return this.OpenAccessEnhancedStateManager.isDirty(this, memberName);
#pragma warning restore 162
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool OpenAccessEnhancedIsDeleted() {
#pragma warning disable 162
			if (this.OpenAccessEnhancedStateManager == null)
				return false;
			return this.OpenAccessEnhancedStateManager.isDeleted(this);
#pragma warning restore 162
		}
		/// <summary>
		/// Does nothing on an unattached instance, so marking a field dirty before attachment has
		/// no lasting effect.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void OpenAccessEnhancedMakeDirty(string memberName) {
#pragma warning disable 162
			if (this.OpenAccessEnhancedStateManager == null)
				return;
			this.OpenAccessEnhancedStateManager.makeDirty(this, memberName);
#pragma warning restore 162
		}

		/// <summary>
		/// Returns null for an unattached instance and for a clone made by
		/// OpenAccessEnhancedMemberwiseClone, because the clone's state manager is cleared.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public global::Telerik.OpenAccess.SPI.IPersistenceManager OpenAccessEnhancedGetPersistenceManager() {
#pragma warning disable 162
			if (this.OpenAccessEnhancedStateManager == null)
				return null;
			return this.OpenAccessEnhancedStateManager.GetPersistenceManager(this);
#pragma warning restore 162
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		public object OpenAccessEnhancedGetObjectId() {
#pragma warning disable 162
			if (this.OpenAccessEnhancedStateManager == null)
				return null;
			return this.OpenAccessEnhancedStateManager.getObjectId(this);
#pragma warning restore 162
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		public object OpenAccessEnhancedGetTransactionalObjectId() {
#pragma warning disable 162
			if (this.OpenAccessEnhancedStateManager == null)
				return null;
			return this.OpenAccessEnhancedStateManager.getTransactionalObjectId(this);
#pragma warning restore 162
		}

#pragma warning restore 675,649
		/// <summary>
		/// An already attached manager is asked for the replacement through replacingStateManager,
		/// and whatever it returns is kept. An unattached instance simply takes sm.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		#pragma warning disable 675,649,169
		public virtual void OpenAccessEnhancedReplaceStateManager (global::Telerik.OpenAccess.SPI.dataobjects.StateManager sm) {
#pragma warning disable 162
			if (OpenAccessEnhancedStateManager != null)
				OpenAccessEnhancedStateManager = OpenAccessEnhancedStateManager.replacingStateManager(this, sm);
			else
				OpenAccessEnhancedStateManager = sm;
#pragma warning restore 162
		}

		/// <summary>
		/// Called by the state manager to push a value into one slot. The slot's type picks which
		/// replacing*Field call is used, and collection slots are cast back to their list types.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual void OpenAccessEnhancedReplaceField(int index) {
			// The subtraction maps an absolute slot index to this class's local case number. The
			// inherited count is 0, so for example index 3 selects case 3 and writes companyName.
			switch (index - OpenAccessEnhancedInheritedFieldCount) {
				case 0:
					this.address = OpenAccessEnhancedStateManager.replacingStringField(this, index);
					break;
				case 1:
					this.bool1 = OpenAccessEnhancedStateManager.replacingBooleanField(this, index);
					break;
				case 2:
					this.city = OpenAccessEnhancedStateManager.replacingStringField(this, index);
					break;
				case 3:
					this.companyName = OpenAccessEnhancedStateManager.replacingStringField(this, index);
					break;
				case 4:
					this.contactName = OpenAccessEnhancedStateManager.replacingStringField(this, index);
					break;
				case 5:
					this.contactTitle = OpenAccessEnhancedStateManager.replacingStringField(this, index);
					break;
				case 6:
					this.country = OpenAccessEnhancedStateManager.replacingStringField(this, index);
					break;
				case 7:
					this.customerID = OpenAccessEnhancedStateManager.replacingStringField(this, index);
					break;
				case 8:
					// The cast throws InvalidCastException if the manager returns an object that
					// is not an IList of CustomerDemographic; a null result is accepted.
					this.demographics = (IList<PersistentClasses.CustomerDemographic>) OpenAccessEnhancedStateManager.replacingObjectField(this, index);
					break;
				case 9:
					this.fax = OpenAccessEnhancedStateManager.replacingStringField(this, index);
					break;
				case 10:
					this.orders = (IList<PersistentClasses.Order>) OpenAccessEnhancedStateManager.replacingObjectField(this, index);
					break;
				case 11:
					this.phone = OpenAccessEnhancedStateManager.replacingStringField(this, index);
					break;
				case 12:
					this.postalCode = OpenAccessEnhancedStateManager.replacingStringField(this, index);
					break;
				case 13:
					this.region = OpenAccessEnhancedStateManager.replacingStringField(this, index);
					break;
				// Any index outside 0 to 13, for example 14 or -1, ends here with
				// MemberAccessException.
				default: throw new MemberAccessException("Internal error: struct slot access (replaceField_invalidSlotNumber, slot=-1)");
			}
		}

		/// <summary>
		/// The reverse of ReplaceField: it hands the current raw field value for one slot to the
		/// state manager, using the same slot numbering. It reads fields directly, so it never
		/// triggers a lazy load.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual void OpenAccessEnhancedProvideField(int index) {
			// Same offset rule as ReplaceField. Index 10 provides the orders list as an object
			// field.
			switch (index - OpenAccessEnhancedInheritedFieldCount) {
				case 0:
					this.OpenAccessEnhancedStateManager.providedStringField(this, index, this.address);
					break;
				case 1:
					this.OpenAccessEnhancedStateManager.providedBooleanField(this, index, this.bool1);
					break;
				case 2:
					this.OpenAccessEnhancedStateManager.providedStringField(this, index, this.city);
					break;
				case 3:
					this.OpenAccessEnhancedStateManager.providedStringField(this, index, this.companyName);
					break;
				case 4:
					this.OpenAccessEnhancedStateManager.providedStringField(this, index, this.contactName);
					break;
				case 5:
					this.OpenAccessEnhancedStateManager.providedStringField(this, index, this.contactTitle);
					break;
				case 6:
					this.OpenAccessEnhancedStateManager.providedStringField(this, index, this.country);
					break;
				case 7:
					this.OpenAccessEnhancedStateManager.providedStringField(this, index, this.customerID);
					break;
				case 8:
					this.OpenAccessEnhancedStateManager.providedObjectField(this, index, this.demographics);
					break;
				case 9:
					this.OpenAccessEnhancedStateManager.providedStringField(this, index, this.fax);
					break;
				case 10:
					this.OpenAccessEnhancedStateManager.providedObjectField(this, index, this.orders);
					break;
				case 11:
					this.OpenAccessEnhancedStateManager.providedStringField(this, index, this.phone);
					break;
				case 12:
					this.OpenAccessEnhancedStateManager.providedStringField(this, index, this.postalCode);
					break;
				case 13:
					this.OpenAccessEnhancedStateManager.providedStringField(this, index, this.region);
					break;
				default: throw new MemberAccessException("Internal error: struct slot access (provideField_invalidSlotNumber, slot=-1)");
			}
		}

		/// <summary>
		/// Has an empty body, so copying a field from another instance leaves this one unchanged.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual void OpenAccessEnhancedCopyField(int index) {
		}

		/// <summary>
		/// Lets an attached state manager prepare the instance before it is serialized; an
		/// unattached instance skips this. OpenAccessEnhancedMemberwiseClone calls it before
		/// copying.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void OpenAccessEnhancedPreSerialize() {
#pragma warning disable 162
			if (this.OpenAccessEnhancedStateManager == null)
				return;
			this.OpenAccessEnhancedStateManager.preSerialize(this);
#pragma warning restore 162
		}

		/// <summary>
		/// Takes the flags from the state manager. The accessors test these flags, so this must run
		/// after the manager is set, which is why NewInstance calls ReplaceStateManager first.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual void OpenAccessEnhancedReplaceFlags() {
#pragma warning disable 162
			if (OpenAccessEnhancedStateManager == null) return;
			this.OpenAccessEnhancedFlags = OpenAccessEnhancedStateManager.replacingFlags(this);
#pragma warning restore 162
		}
		/// <summary>
		/// Despite its name, bitSet is a list of absolute slot indices, each passed to
		/// OpenAccessEnhancedReplaceField in array order. An empty array does nothing, and a
		/// repeated index is applied twice.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void OpenAccessEnhancedReplaceFields(int[] bitSet) {
			foreach (int index in bitSet)
				OpenAccessEnhancedReplaceField(index);
			;
		}

		/// <summary>
		/// Same iteration as ReplaceFields but in the provide direction. A single out-of-range
		/// index throws partway through, after earlier slots have already been provided.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void OpenAccessEnhancedProvideFields(int[] bitSet) {
			foreach (int index in bitSet)
				OpenAccessEnhancedProvideField(index);
			;
		}

		/// <summary>
		/// Has an empty body; other and bitSet are ignored.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void OpenAccessEnhancedCopyFields(object other, int[] bitSet) {
		}

		/// <summary>
		/// 14 own slots plus 0 inherited gives 14, the same as OpenAccessEnhancedSlotCount.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public static int OpenAccessEnhancedGetManagedFieldCount() {
			return 14 + OpenAccessEnhancedInheritedFieldCount;
		}

		/// <summary>
		/// Has an empty body; supplier and oid are ignored.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual void OpenAccessEnhancedCopyKeyFieldsToObjectId(global::Telerik.OpenAccess.SPI.dataobjects.ObjectIdFieldSupplier supplier, object oid) {
		}
		/// <summary>
		/// The oid is cast to StringIdentity first, so an oid of another type fails with
		/// InvalidCastException. Any StringIdentity then reaches the MemberAccessException.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual void OpenAccessEnhancedCopyKeyFieldsToObjectId(object oid) {
			global::Telerik.OpenAccess.RT.OID.StringIdentity identity = (global::Telerik.OpenAccess.RT.OID.StringIdentity)oid;
			throw new MemberAccessException("Called CopyKeyFieldsToOjectId with Single Field Id.");
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual void OpenAccessEnhancedCopyKeyFieldsFromObjectId(global::Telerik.OpenAccess.SPI.dataobjects.ObjectIdFieldConsumer consumer, object oid) {
		}
		/// <summary>
		/// Restores the key from an object id by writing customerID directly, without going through
		/// the state manager. A non-StringIdentity oid throws InvalidCastException.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected virtual void OpenAccessEnhancedCopyKeyFieldsFromObjectId(object oid) {
			global::Telerik.OpenAccess.RT.OID.StringIdentity identity = (global::Telerik.OpenAccess.RT.OID.StringIdentity) oid;
			this.customerID = identity.getKey();
		}

		/// <summary>
		/// Builds an identity from the type and the current customerID field. It reads the field
		/// directly, so an unloaded key is not fetched first.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual object OpenAccessEnhancedNewObjectIdInstance() {
			return new global::Telerik.OpenAccess.RT.OID.StringIdentity(typeof(Customer), this.customerID);
		}

		/// <summary>
		/// Builds an identity from a caller-supplied key string rather than from this instance.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual object OpenAccessEnhancedNewObjectIdInstance(string keyAsString) { 
			return new global::Telerik.OpenAccess.RT.OID.StringIdentity(typeof(Customer), keyAsString);
		}

		/// <summary>
		/// Builds a managed copy in a fixed order: attach sm, then read flags from it (ReplaceFlags
		/// returns early without a manager), then set the key from oid.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual PersistenceCapable OpenAccessEnhancedNewInstance(global::Telerik.OpenAccess.SPI.dataobjects.StateManager sm, object oid) { 
			Customer result = new Customer();
			result.OpenAccessEnhancedReplaceStateManager(sm);
			result.OpenAccessEnhancedReplaceFlags();
			result.OpenAccessEnhancedCopyKeyFieldsFromObjectId(oid);
			return result;
		}

		/// <summary>
		/// Same as the other overload but leaves customerID at its default of null, because no oid
		/// is applied.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual PersistenceCapable OpenAccessEnhancedNewInstance(global::Telerik.OpenAccess.SPI.dataobjects.StateManager sm) { 
			Customer result = new Customer();
			result.OpenAccessEnhancedReplaceStateManager(sm);
			result.OpenAccessEnhancedReplaceFlags();
			return result;
		}

		/// <summary>
		/// Produces a detached shallow copy. The two list fields are shared with the original, not
		/// duplicated.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected virtual object OpenAccessEnhancedMemberwiseClone() {
			// Runs first so an attached manager can prepare state before the fields are copied.
			this.OpenAccessEnhancedPreSerialize();
			Customer result = (Customer) this.MemberwiseClone();
			// Flags of 1 with a null manager make every accessor on the clone fall through to its
			// own fields. For example, the address getter passes the Flags > 0 test, finds sm null
			// and returns the field.
			result.OpenAccessEnhancedFlags = 1;
			// Clearing the manager detaches the clone, so its state queries return false or null.
			result.OpenAccessEnhancedStateManager = null;
			return result;
		}
	#endregion
	#region Field Managed Properties
		/// <summary>
		/// Plain field read with no load check; this is the only scalar getter without one.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public static string OpenAccessEnhancedGetcustomerID (PersistentClasses.Customer instance)
		{
			return instance.customerID;
		}
		/// <summary>
		/// When attached, the manager receives slot 7 with the old and new key and performs the
		/// write itself, so the field is not assigned here. Otherwise the value is stored directly.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public static void OpenAccessEnhancedSetcustomerID (PersistentClasses.Customer instance, string value)
		{
#pragma warning disable 162
			StateManager sm = instance.OpenAccessEnhancedStateManager;
			if (sm != null) {
				sm.setStringField(instance, 7 + OpenAccessEnhancedInheritedFieldCount, instance.customerID, value);
				return;
			}
			instance.customerID = value;
#pragma warning restore 162
		}
		/// <summary>
		/// Lazy-read pattern shared by the scalar getters. The manager is consulted only when flags
		/// are positive, a manager exists and the slot is not loaded. In every other case the field
		/// is returned as is.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public static string OpenAccessEnhancedGetaddress (PersistentClasses.Customer instance)
		{
#pragma warning disable 162,168
			if (instance.OpenAccessEnhancedFlags > 0) {
				StateManager sm = instance.OpenAccessEnhancedStateManager;
				if (sm != null) {
					int managedIndex = 0 + OpenAccessEnhancedInheritedFieldCount;
					// For a loaded slot the field already holds the current value, so the manager
					// is skipped. For an unloaded slot it receives the field's current value and
					// returns the value to use.
					if (!sm.isLoaded(instance, managedIndex))
						return sm.getStringField(instance, managedIndex, instance.address);
				}
			}
			return instance.address;
#pragma warning restore 162,168
		}
		/// <summary>
		/// Write pattern shared by the scalar setters. It uses != 0 rather than &gt; 0, so negative
		/// flags still route writes through the manager even though the matching getter would
		/// bypass it.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public static void OpenAccessEnhancedSetaddress (PersistentClasses.Customer instance, string value)
		{
#pragma warning disable 162
			if (instance.OpenAccessEnhancedFlags != 0) {
				StateManager sm = instance.OpenAccessEnhancedStateManager;
				if (sm != null) {
					// Passes both the old and new value so the manager can track the change. The
					// early return leaves the field assignment to the manager.
					sm.setStringField(instance, 0 + OpenAccessEnhancedInheritedFieldCount, instance.address, value);
					return;
				}
			}
			instance.address = value;
#pragma warning restore 162
		}
		/// <summary>
		/// Same lazy-read pattern, using getBooleanField for slot 1.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public static bool OpenAccessEnhancedGetbool1 (PersistentClasses.Customer instance)
		{
#pragma warning disable 162,168
			if (instance.OpenAccessEnhancedFlags > 0) {
				StateManager sm = instance.OpenAccessEnhancedStateManager;
				if (sm != null) {
					int managedIndex = 1 + OpenAccessEnhancedInheritedFieldCount;
					if (!sm.isLoaded(instance, managedIndex))
						return sm.getBooleanField(instance, managedIndex, instance.bool1);
				}
			}
			return instance.bool1;
#pragma warning restore 162,168
		}
		/// <summary>
		/// Same write pattern, using setBooleanField for slot 1.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public static void OpenAccessEnhancedSetbool1 (PersistentClasses.Customer instance, bool value)
		{
#pragma warning disable 162
			if (instance.OpenAccessEnhancedFlags != 0) {
				StateManager sm = instance.OpenAccessEnhancedStateManager;
				if (sm != null) {
					sm.setBooleanField(instance, 1 + OpenAccessEnhancedInheritedFieldCount, instance.bool1, value);
					return;
				}
			}
			instance.bool1 = value;
#pragma warning restore 162
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		public static string OpenAccessEnhancedGetcity (PersistentClasses.Customer instance)
		{
#pragma warning disable 162,168
			if (instance.OpenAccessEnhancedFlags > 0) {
				StateManager sm = instance.OpenAccessEnhancedStateManager;
				if (sm != null) {
					int managedIndex = 2 + OpenAccessEnhancedInheritedFieldCount;
					if (!sm.isLoaded(instance, managedIndex))
						return sm.getStringField(instance, managedIndex, instance.city);
				}
			}
			return instance.city;
#pragma warning restore 162,168
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		public static void OpenAccessEnhancedSetcity (PersistentClasses.Customer instance, string value)
		{
#pragma warning disable 162
			if (instance.OpenAccessEnhancedFlags != 0) {
				StateManager sm = instance.OpenAccessEnhancedStateManager;
				if (sm != null) {
					sm.setStringField(instance, 2 + OpenAccessEnhancedInheritedFieldCount, instance.city, value);
					return;
				}
			}
			instance.city = value;
#pragma warning restore 162
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		public static string OpenAccessEnhancedGetcompanyName (PersistentClasses.Customer instance)
		{
#pragma warning disable 162,168
			if (instance.OpenAccessEnhancedFlags > 0) {
				StateManager sm = instance.OpenAccessEnhancedStateManager;
				if (sm != null) {
					int managedIndex = 3 + OpenAccessEnhancedInheritedFieldCount;
					if (!sm.isLoaded(instance, managedIndex))
						return sm.getStringField(instance, managedIndex, instance.companyName);
				}
			}
			return instance.companyName;
#pragma warning restore 162,168
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		public static void OpenAccessEnhancedSetcompanyName (PersistentClasses.Customer instance, string value)
		{
#pragma warning disable 162
			if (instance.OpenAccessEnhancedFlags != 0) {
				StateManager sm = instance.OpenAccessEnhancedStateManager;
				if (sm != null) {
					sm.setStringField(instance, 3 + OpenAccessEnhancedInheritedFieldCount, instance.companyName, value);
					return;
				}
			}
			instance.companyName = value;
#pragma warning restore 162
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		public static string OpenAccessEnhancedGetcontactName (PersistentClasses.Customer instance)
		{
#pragma warning disable 162,168
			if (instance.OpenAccessEnhancedFlags > 0) {
				StateManager sm = instance.OpenAccessEnhancedStateManager;
				if (sm != null) {
					int managedIndex = 4 + OpenAccessEnhancedInheritedFieldCount;
					if (!sm.isLoaded(instance, managedIndex))
						return sm.getStringField(instance, managedIndex, instance.contactName);
				}
			}
			return instance.contactName;
#pragma warning restore 162,168
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		public static void OpenAccessEnhancedSetcontactName (PersistentClasses.Customer instance, string value)
		{
#pragma warning disable 162
			if (instance.OpenAccessEnhancedFlags != 0) {
				StateManager sm = instance.OpenAccessEnhancedStateManager;
				if (sm != null) {
					sm.setStringField(instance, 4 + OpenAccessEnhancedInheritedFieldCount, instance.contactName, value);
					return;
				}
			}
			instance.contactName = value;
#pragma warning restore 162
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		public static string OpenAccessEnhancedGetcontactTitle (PersistentClasses.Customer instance)
		{
#pragma warning disable 162,168
			if (instance.OpenAccessEnhancedFlags > 0) {
				StateManager sm = instance.OpenAccessEnhancedStateManager;
				if (sm != null) {
					int managedIndex = 5 + OpenAccessEnhancedInheritedFieldCount;
					if (!sm.isLoaded(instance, managedIndex))
						return sm.getStringField(instance, managedIndex, instance.contactTitle);
				}
			}
			return instance.contactTitle;
#pragma warning restore 162,168
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		public static void OpenAccessEnhancedSetcontactTitle (PersistentClasses.Customer instance, string value)
		{
#pragma warning disable 162
			if (instance.OpenAccessEnhancedFlags != 0) {
				StateManager sm = instance.OpenAccessEnhancedStateManager;
				if (sm != null) {
					sm.setStringField(instance, 5 + OpenAccessEnhancedInheritedFieldCount, instance.contactTitle, value);
					return;
				}
			}
			instance.contactTitle = value;
#pragma warning restore 162
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		public static string OpenAccessEnhancedGetcountry (PersistentClasses.Customer instance)
		{
#pragma warning disable 162,168
			if (instance.OpenAccessEnhancedFlags > 0) {
				StateManager sm = instance.OpenAccessEnhancedStateManager;
				if (sm != null) {
					int managedIndex = 6 + OpenAccessEnhancedInheritedFieldCount;
					if (!sm.isLoaded(instance, managedIndex))
						return sm.getStringField(instance, managedIndex, instance.country);
				}
			}
			return instance.country;
#pragma warning restore 162,168
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		public static void OpenAccessEnhancedSetcountry (PersistentClasses.Customer instance, string value)
		{
#pragma warning disable 162
			if (instance.OpenAccessEnhancedFlags != 0) {
				StateManager sm = instance.OpenAccessEnhancedStateManager;
				if (sm != null) {
					sm.setStringField(instance, 6 + OpenAccessEnhancedInheritedFieldCount, instance.country, value);
					return;
				}
			}
			instance.country = value;
#pragma warning restore 162
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		public static string OpenAccessEnhancedGetfax (PersistentClasses.Customer instance)
		{
#pragma warning disable 162,168
			if (instance.OpenAccessEnhancedFlags > 0) {
				StateManager sm = instance.OpenAccessEnhancedStateManager;
				if (sm != null) {
					int managedIndex = 9 + OpenAccessEnhancedInheritedFieldCount;
					if (!sm.isLoaded(instance, managedIndex))
						return sm.getStringField(instance, managedIndex, instance.fax);
				}
			}
			return instance.fax;
#pragma warning restore 162,168
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		public static void OpenAccessEnhancedSetfax (PersistentClasses.Customer instance, string value)
		{
#pragma warning disable 162
			if (instance.OpenAccessEnhancedFlags != 0) {
				StateManager sm = instance.OpenAccessEnhancedStateManager;
				if (sm != null) {
					sm.setStringField(instance, 9 + OpenAccessEnhancedInheritedFieldCount, instance.fax, value);
					return;
				}
			}
			instance.fax = value;
#pragma warning restore 162
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		public static string OpenAccessEnhancedGetphone (PersistentClasses.Customer instance)
		{
#pragma warning disable 162,168
			if (instance.OpenAccessEnhancedFlags > 0) {
				StateManager sm = instance.OpenAccessEnhancedStateManager;
				if (sm != null) {
					int managedIndex = 11 + OpenAccessEnhancedInheritedFieldCount;
					if (!sm.isLoaded(instance, managedIndex))
						return sm.getStringField(instance, managedIndex, instance.phone);
				}
			}
			return instance.phone;
#pragma warning restore 162,168
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		public static void OpenAccessEnhancedSetphone (PersistentClasses.Customer instance, string value)
		{
#pragma warning disable 162
			if (instance.OpenAccessEnhancedFlags != 0) {
				StateManager sm = instance.OpenAccessEnhancedStateManager;
				if (sm != null) {
					sm.setStringField(instance, 11 + OpenAccessEnhancedInheritedFieldCount, instance.phone, value);
					return;
				}
			}
			instance.phone = value;
#pragma warning restore 162
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		public static string OpenAccessEnhancedGetpostalCode (PersistentClasses.Customer instance)
		{
#pragma warning disable 162,168
			if (instance.OpenAccessEnhancedFlags > 0) {
				StateManager sm = instance.OpenAccessEnhancedStateManager;
				if (sm != null) {
					int managedIndex = 12 + OpenAccessEnhancedInheritedFieldCount;
					if (!sm.isLoaded(instance, managedIndex))
						return sm.getStringField(instance, managedIndex, instance.postalCode);
				}
			}
			return instance.postalCode;
#pragma warning restore 162,168
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		public static void OpenAccessEnhancedSetpostalCode (PersistentClasses.Customer instance, string value)
		{
#pragma warning disable 162
			if (instance.OpenAccessEnhancedFlags != 0) {
				StateManager sm = instance.OpenAccessEnhancedStateManager;
				if (sm != null) {
					sm.setStringField(instance, 12 + OpenAccessEnhancedInheritedFieldCount, instance.postalCode, value);
					return;
				}
			}
			instance.postalCode = value;
#pragma warning restore 162
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		public static string OpenAccessEnhancedGetregion (PersistentClasses.Customer instance)
		{
#pragma warning disable 162,168
			if (instance.OpenAccessEnhancedFlags > 0) {
				StateManager sm = instance.OpenAccessEnhancedStateManager;
				if (sm != null) {
					int managedIndex = 13 + OpenAccessEnhancedInheritedFieldCount;
					if (!sm.isLoaded(instance, managedIndex))
						return sm.getStringField(instance, managedIndex, instance.region);
				}
			}
			return instance.region;
#pragma warning restore 162,168
		}
		[EditorBrowsable(EditorBrowsableState.Never)]
		public static void OpenAccessEnhancedSetregion (PersistentClasses.Customer instance, string value)
		{
#pragma warning disable 162
			if (instance.OpenAccessEnhancedFlags != 0) {
				StateManager sm = instance.OpenAccessEnhancedStateManager;
				if (sm != null) {
					sm.setStringField(instance, 13 + OpenAccessEnhancedInheritedFieldCount, instance.region, value);
					return;
				}
			}
			instance.region = value;
#pragma warning restore 162
		}
		/// <summary>
		/// Collection getters skip the flags test. Whenever a manager exists and slot 10 is not
		/// loaded, the list comes from getObjectField and is cast back to an IList of Order.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public static IList<PersistentClasses.Order> OpenAccessEnhancedGetorders (PersistentClasses.Customer instance)
		{
#pragma warning disable 162
			// With no manager, the field is returned directly; for a new customer this is the
			// empty list created by the initializer.
			StateManager sm = instance.OpenAccessEnhancedStateManager;
			if (sm != null) {
				int managedIndex = 10 + OpenAccessEnhancedInheritedFieldCount;
				if (!sm.isLoaded(instance, managedIndex))
					return (IList<PersistentClasses.Order>) sm.getObjectField(instance, managedIndex, instance.orders);
			}
			return instance.orders;
#pragma warning restore 162
		}
		/// <summary>
		/// Replaces the whole orders list. When attached, the manager receives the old and new list
		/// and does the write, regardless of flags.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public static void OpenAccessEnhancedSetorders (PersistentClasses.Customer instance, global::System.Collections.Generic.IList<PersistentClasses.Order> value)
		{
#pragma warning disable 162
			StateManager sm = instance.OpenAccessEnhancedStateManager;
			if (sm != null) {
				sm.setObjectField(instance, 10 + OpenAccessEnhancedInheritedFieldCount, instance.orders, value);
				return;
			}
			instance.orders = value;
#pragma warning restore 162
		}
		/// <summary>
		/// Same pattern as OpenAccessEnhancedGetorders, for slot 8.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public static IList<PersistentClasses.CustomerDemographic> OpenAccessEnhancedGetdemographics (PersistentClasses.Customer instance)
		{
#pragma warning disable 162
			StateManager sm = instance.OpenAccessEnhancedStateManager;
			if (sm != null) {
				int managedIndex = 8 + OpenAccessEnhancedInheritedFieldCount;
				if (!sm.isLoaded(instance, managedIndex))
					return (IList<PersistentClasses.CustomerDemographic>) sm.getObjectField(instance, managedIndex, instance.demographics);
			}
			return instance.demographics;
#pragma warning restore 162
		}
		/// <summary>
		/// Same pattern as OpenAccessEnhancedSetorders, for slot 8. It is the only way to replace
		/// the list, since the Demographics property has no setter.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public static void OpenAccessEnhancedSetdemographics (PersistentClasses.Customer instance, global::System.Collections.Generic.IList<PersistentClasses.CustomerDemographic> value)
		{
#pragma warning disable 162
			StateManager sm = instance.OpenAccessEnhancedStateManager;
			if (sm != null) {
				sm.setObjectField(instance, 8 + OpenAccessEnhancedInheritedFieldCount, instance.demographics, value);
				return;
			}
			instance.demographics = value;
#pragma warning restore 162
		}
	#endregion
	#region Internal fields
		/// <summary>
		/// Marked NonSerialized, so a deserialized copy comes back with a null manager and behaves
		/// as unattached. Every null check in the methods above relies on this field being allowed
		/// to be null.
		/// </summary>
		[NonSerialized]
		protected StateManager OpenAccessEnhancedStateManager;
		/// <summary>
		/// Marked NonSerialized, so a deserialized copy has flags of 0. With flags of 0, scalar
		/// getters and setters use the fields directly even if a manager is later attached, until
		/// OpenAccessEnhancedReplaceFlags runs.
		/// </summary>
		[NonSerialized]
		protected short OpenAccessEnhancedFlags;
		/// <summary>
		/// Never assigned in this class, so it stays 0 and every slot offset above equals its local
		/// case number.
		/// </summary>
		private static readonly int OpenAccessEnhancedInheritedFieldCount;
		/// <summary>
		/// Set to 14 in the static constructor; it is not read anywhere else in this class.
		/// </summary>
		private static readonly int OpenAccessEnhancedSlotCount;
	#endregion
	}
}
