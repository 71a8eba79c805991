/*
 * Maps a user record (an int key, email, image, name and a list of RadProducts) onto a persistence
 * runtime that tracks each instance through an attached StateManager. The public properties send
 * every read and write through static accessors. These touch the private fields directly when no
 * state manager is attached or the flags allow it, and otherwise pass the slot number and the
 * values to the state manager. Slots 0 to 4 are email, image, name, products and userId. The
 * static constructor registers the fields in that order, and the ReplaceField and ProvideField
 * switches depend on it.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using Telerik.OpenAccess;

namespace PersistentClasses {

	/// <summary>
	/// Makes userId the identity field; NewObjectIdInstance builds an IntIdentity from it and
	/// CopyKeyFieldsFromObjectId fills it back in.
	/// </summary>
	[Telerik.OpenAccess.Persistent(IdentityField = "userId")]
	public class Users : Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable 
	{
	
		#region Fields

		private int userId;
		private string email;
		private string image;
		private string name;
		/// <summary>
		/// Starts as an empty List so a new, unattached Users already returns a usable collection;
		/// the property has no setter, so outside code edits the list rather than replacing it.
		/// </summary>
		private IList<RadProducts> products = new List<RadProducts>();

		#endregion

		#region Properties
                    
		/// <summary>
		/// Each FieldAlias names a backing field, and the static constructor looks up those same
		/// names by reflection.
		/// </summary>
		[Telerik.OpenAccess.FieldAlias("userId")]
		public int UserId
		{
			get
				{
					// Unlike the string properties, the key is read straight from the field with
					// no flags or load check.
					return OpenAccessEnhancedGetuserId(this);
				}
			set
				{
					// Goes through the static setter so an attached state manager is told about
					// the change to slot 4.
					OpenAccessEnhancedSetuserId(this, value);
				}
		}
		[Telerik.OpenAccess.FieldAlias("email")]
		public string Email
		{
			get
				{
					return OpenAccessEnhancedGetemail(this);
				}
			set
				{
					OpenAccessEnhancedSetemail(this, value);
				}
		}
		[Telerik.OpenAccess.FieldAlias("image")]
		public string Image
		{
			get
				{
					return OpenAccessEnhancedGetimage(this);
				}
			set
				{
					OpenAccessEnhancedSetimage(this, value);
				}
		}
		[Telerik.OpenAccess.FieldAlias("name")]
		public string Name
		{
			get
				{
					return OpenAccessEnhancedGetname(this);
				}
			set
				{
					OpenAccessEnhancedSetname(this, value);
				}
		}
		[Telerik.OpenAccess.FieldAlias("products")]
		public IList<RadProducts> Products
		{
			get
				{
					// Products uses the lazy-load path in OpenAccessEnhancedGetproducts, which
					// does not look at the flags.
					return OpenAccessEnhancedGetproducts(this);
				}
		}
		                
		#endregion

		#region Field Accessors

		[EditorBrowsable(EditorBrowsableState.Never)]
		public static int OpenAccessEnhancedGetuserId(Users instance)
		{
			return instance.userId;
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public static void OpenAccessEnhancedSetuserId(Users instance, int value)
		{
			// This setter ignores OpenAccessEnhancedFlags: any attached state manager receives the
			// old and new key, and the method returns without writing userId itself.
			Telerik.OpenAccess.SPI.dataobjects.StateManager sm = instance.OpenAccessEnhancedStateManager;
			if (sm != null)
			{
				sm.setIntField(instance, 4 + OpenAccessEnhancedInheritedFieldCount, instance.userId, value);
				return;
			}
			instance.userId = value;
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public static string OpenAccessEnhancedGetemail(Users instance)
		{
			// Only positive flags with an attached manager can trigger a load. Example: flags 1,
			// slot 0 not loaded, so getStringField(instance, 0, email) supplies the value, and
			// that value is returned without being stored into email here.
			if (instance.OpenAccessEnhancedFlags > 0)
			{
				Telerik.OpenAccess.SPI.dataobjects.StateManager sm = instance.OpenAccessEnhancedStateManager;
				if (sm != null)
				{
					// OpenAccessEnhancedInheritedFieldCount is never assigned in this class, so it
					// stays 0 and email is absolute slot 0.
					int fieldNo = 0 + OpenAccessEnhancedInheritedFieldCount;
					if (!sm.isLoaded(instance, fieldNo))
						return sm.getStringField(instance, fieldNo, instance.email);
				}
			}
			return instance.email;
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public static void OpenAccessEnhancedSetemail(Users instance, string value)
		{
			// Uses != 0 where the getter uses > 0. With nonzero flags and a manager attached, the
			// manager gets the old and new value and email is not written by this method.
			if (instance.OpenAccessEnhancedFlags != 0)
			{
				Telerik.OpenAccess.SPI.dataobjects.StateManager sm = instance.OpenAccessEnhancedStateManager;
				if (sm != null)
				{
					sm.setStringField(instance, 0 + OpenAccessEnhancedInheritedFieldCount, instance.email, value);
					return;
				}
			}
			instance.email = value;
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public static string OpenAccessEnhancedGetimage(Users instance)
		{
			if (instance.OpenAccessEnhancedFlags > 0)
			{
				Telerik.OpenAccess.SPI.dataobjects.StateManager sm = instance.OpenAccessEnhancedStateManager;
				if (sm != null)
				{
					// Same pattern as email, for slot 1.
					int fieldNo = 1 + OpenAccessEnhancedInheritedFieldCount;
					if (!sm.isLoaded(instance, fieldNo))
						return sm.getStringField(instance, fieldNo, instance.image);
				}
			}
			return instance.image;
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public static void OpenAccessEnhancedSetimage(Users instance, string value)
		{
			if (instance.OpenAccessEnhancedFlags != 0)
			{
				Telerik.OpenAccess.SPI.dataobjects.StateManager sm = instance.OpenAccessEnhancedStateManager;
				if (sm != null)
				{
					sm.setStringField(instance, 1 + OpenAccessEnhancedInheritedFieldCount, instance.image, value);
					return;
				}
			}
			instance.image = value;
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public static string OpenAccessEnhancedGetname(Users instance)
		{
			if (instance.OpenAccessEnhancedFlags > 0)
			{
				Telerik.OpenAccess.SPI.dataobjects.StateManager sm = instance.OpenAccessEnhancedStateManager;
				if (sm != null)
				{
					// Same pattern as email, for slot 2.
					int fieldNo = 2 + OpenAccessEnhancedInheritedFieldCount;
					if (!sm.isLoaded(instance, fieldNo))
						return sm.getStringField(instance, fieldNo, instance.name);
				}
			}
			return instance.name;
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public static void OpenAccessEnhancedSetname(Users instance, string value)
		{
			if (instance.OpenAccessEnhancedFlags != 0)
			{
				Telerik.OpenAccess.SPI.dataobjects.StateManager sm = instance.OpenAccessEnhancedStateManager;
				if (sm != null)
				{
					sm.setStringField(instance, 2 + OpenAccessEnhancedInheritedFieldCount, instance.name, value);
					return;
				}
			}
			instance.name = value;
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public static IList<RadProducts> OpenAccessEnhancedGetproducts(Users instance)
		{
			// There is no flags check here: whenever a manager is attached and slot 3 is not
			// loaded, the list comes from getObjectField.
			Telerik.OpenAccess.SPI.dataobjects.StateManager sm = instance.OpenAccessEnhancedStateManager;
			if (sm != null)
			{
				int fieldNo = 3 + OpenAccessEnhancedInheritedFieldCount;
				if (!sm.isLoaded(instance, fieldNo))
					return (IList<RadProducts>)sm.getObjectField(instance, fieldNo, instance.products);
			}
			return instance.products;
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public static void OpenAccessEnhancedSetproducts(Users instance, IList<RadProducts> value)
		{
			Telerik.OpenAccess.SPI.dataobjects.StateManager sm = instance.OpenAccessEnhancedStateManager;
			if (sm != null)
			{
				// When attached, the manager receives both the old and the new list for slot 3 and
				// the field is left untouched here.
				sm.setObjectField(instance, 3 + OpenAccessEnhancedInheritedFieldCount, instance.products, value);
				return;
			}
			instance.products = value;
		}

		#endregion

		#region Enhance Bytecode

		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool OpenAccessEnhancedIsPersistent()
		{
			// Each status query below answers false, or null for the identity and manager queries,
			// while no state manager is attached.
			if (OpenAccessEnhancedStateManager == null)
			    return false;
			return OpenAccessEnhancedStateManager.isPersistent(this);
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool OpenAccessEnhancedIsTransactional()
		{
			if (OpenAccessEnhancedStateManager == null)
			    return false;
			return OpenAccessEnhancedStateManager.isTransactional(this);
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool OpenAccessEnhancedIsNew()
		{
			if (OpenAccessEnhancedStateManager == null)
			    return false;
			return OpenAccessEnhancedStateManager.isNew(this);
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool OpenAccessEnhancedIsDirty(string fieldname)
		{
			if (OpenAccessEnhancedStateManager == null)
			    return false;
			return OpenAccessEnhancedStateManager.isDirty(this, fieldname);
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public bool OpenAccessEnhancedIsDeleted()
		{
			if (OpenAccessEnhancedStateManager == null)
			    return false;
			return OpenAccessEnhancedStateManager.isDeleted(this);
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public void OpenAccessEnhancedMakeDirty(string fieldname)
		{
			if (OpenAccessEnhancedStateManager == null)
			    return;
			OpenAccessEnhancedStateManager.makeDirty(this, fieldname);
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public Telerik.OpenAccess.SPI.IPersistenceManager OpenAccessEnhancedGetPersistenceManager()
		{
			if (OpenAccessEnhancedStateManager == null)
			    return null;
			return OpenAccessEnhancedStateManager.GetPersistenceManager(this);
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public Object OpenAccessEnhancedGetObjectId()
		{
			if (OpenAccessEnhancedStateManager == null)
			    return null;
			return OpenAccessEnhancedStateManager.getObjectId(this);
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public Object OpenAccessEnhancedGetTransactionalObjectId()
		{
			if (OpenAccessEnhancedStateManager == null)
			    return null;
			return OpenAccessEnhancedStateManager.getTransactionalObjectId(this);
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual void OpenAccessEnhancedReplaceStateManager(Telerik.OpenAccess.SPI.dataobjects.StateManager sm)
		{
			// An attached manager decides what replaces it through replacingStateManager(this,
			// sm). Only a detached instance takes sm as given.
			if (OpenAccessEnhancedStateManager != null)
			    OpenAccessEnhancedStateManager = OpenAccessEnhancedStateManager.replacingStateManager(this, sm);
			else
			    OpenAccessEnhancedStateManager = sm;
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual void OpenAccessEnhancedReplaceField(int no)
		{
			// Subtracting the inherited count (0) turns the absolute slot into a local one.
			// Example: no = 3 stores the result of replacingObjectField into products after a
			// cast.
			switch(no - OpenAccessEnhancedInheritedFieldCount)
			{
				case 0:
					email = OpenAccessEnhancedStateManager.replacingStringField(this, no);
					break;
				case 1:
					image = OpenAccessEnhancedStateManager.replacingStringField(this, no);
					break;
				case 2:
					name = OpenAccessEnhancedStateManager.replacingStringField(this, no);
					break;
				case 3:
					products = (IList<RadProducts>)(OpenAccessEnhancedStateManager.replacingObjectField(this, no));
					break;
				case 4:
					userId = OpenAccessEnhancedStateManager.replacingIntField(this, no);
					break;
				default:
				// Any slot number outside 0 to 4 ends in MemberAccessException.
				throw new System.MemberAccessException("Internal error: struct slot access (replaceField_invalidSlotNumber, slot=-1)");
			}
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual void OpenAccessEnhancedProvideField(int no)
		{
			// The reverse of ReplaceField: it hands the current value of the numbered field to the
			// state manager.
			switch(no - OpenAccessEnhancedInheritedFieldCount)
			{
				case 0:
					OpenAccessEnhancedStateManager.providedStringField(this, no, email);
					break;
				case 1:
					OpenAccessEnhancedStateManager.providedStringField(this, no, image);
					break;
				case 2:
					OpenAccessEnhancedStateManager.providedStringField(this, no, name);
					break;
				case 3:
					OpenAccessEnhancedStateManager.providedObjectField(this, no, products);
					break;
				case 4:
					OpenAccessEnhancedStateManager.providedIntField(this, no, userId);
					break;
				default:
					throw new System.MemberAccessException("Internal error: struct slot access (provideField_invalidSlotNumber, slot=-1)");
			}
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual void OpenAccessEnhancedCopyField(int no)
		{

		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public void OpenAccessEnhancedPreSerialize()
		{
			// Does nothing when detached; the clone method relies on this before copying.
			if (OpenAccessEnhancedStateManager == null)
			    return;
			OpenAccessEnhancedStateManager.preSerialize(this);
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual void OpenAccessEnhancedReplaceFlags()
		{
			if (OpenAccessEnhancedStateManager == null)
			    return;
			// Copies the manager's flags into this instance. The string getters and setters branch
			// on these flags.
			this.OpenAccessEnhancedFlags = OpenAccessEnhancedStateManager.replacingFlags(this);
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public void OpenAccessEnhancedReplaceFields(int [] fieldIds)
		{
			// Fields are replaced in array order; a null array throws NullReferenceException.
			for (int i = 0; i < fieldIds.Length; i++)
				OpenAccessEnhancedReplaceField(fieldIds[i]);
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public void OpenAccessEnhancedProvideFields(int [] fieldIds)
		{
			// Same loop as ReplaceFields, calling ProvideField for each id.
			for (int i = 0; i < fieldIds.Length; i++)
				OpenAccessEnhancedProvideField(fieldIds[i]);
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public void OpenAccessEnhancedCopyFields(object other, int [] fieldIds)
		{

		}

		// - Static Constructors --------------------------------

		[NonSerialized]
		protected Telerik.OpenAccess.SPI.dataobjects.StateManager OpenAccessEnhancedStateManager;
		/// <summary>
		/// Both the state manager and the flags are NonSerialized, so a deserialized copy starts
		/// detached with flags 0 and its accessors use the fields directly.
		/// </summary>
		[NonSerialized]
		protected short OpenAccessEnhancedFlags;

		/// <summary>
		/// Runs once per type, before first use, and registers the class with the runtime's
		/// PersistentClassesRegistry.
		/// </summary>
		static Users ()
		{
			// Five managed slots, matching the five cases in ReplaceField and ProvideField.
			OpenAccessEnhancedSlotCount = 5;
			System.Reflection.FieldInfo[] arrayOfFieldInfos = new System.Reflection.FieldInfo[5];
 
			// The array index is the slot number used by every accessor and switch, so reordering
			// these lines would need matching changes in all of them.
			arrayOfFieldInfos[0] = typeof(Users).GetField("email", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic);
			arrayOfFieldInfos[1] = typeof(Users).GetField("image", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic);
			arrayOfFieldInfos[2] = typeof(Users).GetField("name", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic);
			arrayOfFieldInfos[3] = typeof(Users).GetField("products", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic);
			arrayOfFieldInfos[4] = typeof(Users).GetField("userId", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic);

			// No persistent base class is registered, which fits an inherited field count of 0.
			System.Type managedBaseClass = null;

			// Passes a freshly constructed Users along with the field list. The registry can call
			// the virtual NewInstance methods on that object to create more instances.
			Telerik.OpenAccess.RT.PersistentClassesRegistry.RegisterType(typeof(Users), arrayOfFieldInfos, managedBaseClass, new Users());
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public static int OpenAccessEnhancedGetManagedFieldCount()
		{
			// Evaluates to 5 + 0 = 5.
			return 5 + OpenAccessEnhancedInheritedFieldCount;
		}

		/// <summary>
		/// Never assigned here, so it keeps the default 0 and adds nothing to any slot number.
		/// </summary>
		private static readonly int OpenAccessEnhancedInheritedFieldCount;
		private static readonly int OpenAccessEnhancedSlotCount;
		#endregion

		#region Interface Methods

		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual void OpenAccessEnhancedCopyKeyFieldsToObjectId(Telerik.OpenAccess.SPI.dataobjects.ObjectIdFieldSupplier oidfs, object oid)
		{

		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual void OpenAccessEnhancedCopyKeyFieldsToObjectId(object oid)
		{			
			// For any argument this method throws MemberAccessException; an oid that is not an
			// IntIdentity fails at the cast first with InvalidCastException.
			Telerik.OpenAccess.RT.OID.IntIdentity id = (Telerik.OpenAccess.RT.OID.IntIdentity)(oid);
			throw new System.MemberAccessException("Called CopyKeyFieldsToOjectId with Single Field Id.");
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual void OpenAccessEnhancedCopyKeyFieldsFromObjectId(Telerik.OpenAccess.SPI.dataobjects.ObjectIdFieldConsumer oidfc, object oid)
		{			
		}
							
		[EditorBrowsable(EditorBrowsableState.Never)]
		protected virtual void OpenAccessEnhancedCopyKeyFieldsFromObjectId(object oid)
		{
			// The cast requires an IntIdentity. The key is written straight into userId, bypassing
			// the setter, so no state manager is notified.
			Telerik.OpenAccess.RT.OID.IntIdentity id = (Telerik.OpenAccess.RT.OID.IntIdentity)(oid);
			this.userId = id.getKey();		
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual object OpenAccessEnhancedNewObjectIdInstance()
		{
			// Example: userId 42 gives IntIdentity(typeof(Users), 42).
			return new Telerik.OpenAccess.RT.OID.IntIdentity(typeof(Users), this.userId);
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual object OpenAccessEnhancedNewObjectIdInstance(string keyAsString)
		{
			// The string form of the key is passed unchanged to IntIdentity.
			return new Telerik.OpenAccess.RT.OID.IntIdentity(typeof(Users), keyAsString);
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable OpenAccessEnhancedNewInstance(Telerik.OpenAccess.SPI.dataobjects.StateManager sm, object oid)
		{
			// The order matters: the manager must be attached before
			// OpenAccessEnhancedReplaceFlags, which returns without effect when no manager is set.
			// The key is copied last, from the identity.
			Users p = new Users();
			p.OpenAccessEnhancedReplaceStateManager(sm);
			p.OpenAccessEnhancedReplaceFlags();
			p.OpenAccessEnhancedCopyKeyFieldsFromObjectId(oid);
			return p;
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		public virtual Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable OpenAccessEnhancedNewInstance(Telerik.OpenAccess.SPI.dataobjects.StateManager sm)
		{
			// Same setup without an identity, so userId keeps its default 0 until set.
			Users p = new Users();
			p.OpenAccessEnhancedReplaceStateManager(sm);
			p.OpenAccessEnhancedReplaceFlags();	
			return p;
		}

		[EditorBrowsable(EditorBrowsableState.Never)]
		protected virtual Object OpenAccessEnhancedMemberwiseClone()
		{
			// Lets an attached manager act on the original before its fields are copied.
			this.OpenAccessEnhancedPreSerialize();

			Users clone = (Users)MemberwiseClone();
			// The clone has flags 1 and no manager. Its getters find no manager and return the
			// fields, and its setters fall through to plain field writes. MemberwiseClone is
			// shallow, so the clone shares the original's products list.
			clone.OpenAccessEnhancedFlags = 1;
			clone.OpenAccessEnhancedStateManager = null;
			return clone;
		}


		#endregion
	}
}
