using System;
using System.ComponentModel;
using System.Collections.Generic;
using System.Reflection;
using Telerik.OpenAccess.RT;
using Telerik.OpenAccess.RT.OID;
using Telerik.OpenAccess.SPI;
using Telerik.OpenAccess.SPI.dataobjects;
using Telerik.OpenAccess.Query;
using Telerik.OpenAccess.FetchOptions;
using Telerik.OpenAccess;

namespace PersistentClasses
{
    /// <summary>
    /// Region maps three fields to slots by their position in the registration array in the static
    /// constructor: regionDescription is 0, regionID is 1, territories is 2. Every getter, setter
    /// and switch below uses those offsets, so reordering that array requires changing all of them
    /// together.
    /// </summary>
    [Persistent(IdentityField="regionID")]
    public class Region: PersistenceCapable
    {
		private int regionID;
		private string regionDescription;
		
		/// <summary>
		/// Never assigned here, so it stays 0 and Region's slots start at 0. Book sets its own copy
		/// to Product's managed count instead.
		/// </summary>
		private static readonly int OpenAccessEnhancedInheritedFieldCount;
		[NonSerialized]protected StateManager OpenAccessEnhancedStateManager;
		[NonSerialized]protected short OpenAccessEnhancedFlags;
		private static readonly int OpenAccessEnhancedSlotCount;
		/// <summary>
		/// Reads the identity field straight from memory without asking the state manager whether
		/// it is loaded, because the key is filled from the object id when the instance is created.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]public static int OpenAccessEnhancedGetregionID(Region a)
		{
			return a.regionID;
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public static void OpenAccessEnhancedSetregionID(Region a, int b)
		{
			// With no state manager the object is not attached and a plain field write is enough.
			// When it is attached, the manager receives both the old and the new value so it can
			// track the change.
			StateManager location0 = a.OpenAccessEnhancedStateManager;
			if ((object)location0 != null)
			{
				location0.setIntField(a, 1 + OpenAccessEnhancedInheritedFieldCount, a.regionID, b);
			}
			else
			{
				a.regionID = (int)b;
			}
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public static string OpenAccessEnhancedGetregionDescription(Region a)
		{
			// The state manager is consulted only when the flags are positive and the slot is not
			// yet loaded. Otherwise the field is returned as it stands; for example, a clone with
			// flags set to 1 and no manager returns its own copy.
			if ((a.OpenAccessEnhancedFlags > 0))
			{
				StateManager location1 = a.OpenAccessEnhancedStateManager;
				if ((object)location1 != null)
				{
					int id = 0 + OpenAccessEnhancedInheritedFieldCount;
					if ((!location1.isLoaded(a, id)))
					{
						return location1.getStringField(a, id, a.regionDescription);
					}
				}
			}
			return a.regionDescription;
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public static void OpenAccessEnhancedSetregionDescription(Region a, string b)
		{
			// Flags of 0 mean the write goes straight to the field. Any non-zero value routes the
			// write through the manager when one is attached.
			if ((a.OpenAccessEnhancedFlags != 0))
			{
				StateManager location2 = a.OpenAccessEnhancedStateManager;
				if ((object)location2 != null)
				{
					location2.setStringField(a, 0 + OpenAccessEnhancedInheritedFieldCount, a.regionDescription, b);
				}
				else
				{
					a.regionDescription = b;
				}
			}
			else
			{
				a.regionDescription = b;
			}
		}
		
		/// <summary>
		/// Unlike the description getter, this does not check the flags. Whenever a manager is
		/// present and slot 2 is unloaded, the manager supplies the list.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]public static IList<Territory> OpenAccessEnhancedGetterritories(Region a)
		{
			StateManager location3 = a.OpenAccessEnhancedStateManager;
			if ((object)location3 != null)
			{
				int id = 2 + OpenAccessEnhancedInheritedFieldCount;
				if ((!location3.isLoaded(a, id)))
				{
					return (IList<Territory>) location3.getObjectField(a, id, a.territories);
				}
			}
			return a.territories;
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public static void OpenAccessEnhancedSetterritories(Region a, IList<Territory> b)
		{
			StateManager location4 = a.OpenAccessEnhancedStateManager;
			if ((object)location4 != null)
			{
				location4.setObjectField(a, 2 + OpenAccessEnhancedInheritedFieldCount, a.territories, b);
			}
			else
			{
				a.territories = (IList<Territory>)b;
			}
		}
		/// <summary>
		/// Starts as an empty list, so a Region that was never loaded yields an empty Territories
		/// list rather than null.
		/// </summary>
		private IList<Territory> territories = new List<Territory>();
        
		public Region()
        {            
        }

		[FieldAlias("regionID")]
		public int RegionID
		{
			get { return OpenAccessEnhancedGetregionID(this); }
			set { OpenAccessEnhancedSetregionID(this,value); }
		}

		[FieldAlias("regionDescription")]
		public string RegionDescription
		{
			get { return OpenAccessEnhancedGetregionDescription(this); }
			set { OpenAccessEnhancedSetregionDescription(this,value); }
		}


		/// <summary>
		/// Read-only. Territories are changed by editing the returned list; the setter above is
		/// used only through the mapping layer.
		/// </summary>
		[FieldAlias("territories")]
		public IList<Territory> Territories
		{
			get { return OpenAccessEnhancedGetterritories(this); }
		}

		[EditorBrowsable(EditorBrowsableState.Never)]public bool OpenAccessEnhancedIsPersistent()
		{
			// A detached object with no state manager answers false to every state query and null
			// to the manager and id lookups below.
			if ((this.OpenAccessEnhancedStateManager == null)) return false;
			return OpenAccessEnhancedStateManager.isPersistent(this);
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public bool OpenAccessEnhancedIsTransactional()
		{
			if ((this.OpenAccessEnhancedStateManager == null)) return false;
			return OpenAccessEnhancedStateManager.isTransactional(this);
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public bool OpenAccessEnhancedIsNew()
		{
			if ((this.OpenAccessEnhancedStateManager == null)) return false;
			return OpenAccessEnhancedStateManager.isNew(this);
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public bool OpenAccessEnhancedIsDirty(string a)
		{
			if ((this.OpenAccessEnhancedStateManager == null)) return false;
			return OpenAccessEnhancedStateManager.isDirty(this, a);
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public bool OpenAccessEnhancedIsDeleted()
		{
			if ((this.OpenAccessEnhancedStateManager == null)) return false;
			return OpenAccessEnhancedStateManager.isDeleted(this);
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public void OpenAccessEnhancedMakeDirty(string a)
		{
			if ((this.OpenAccessEnhancedStateManager == null)) return;
			OpenAccessEnhancedStateManager.makeDirty(this, a);
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public IPersistenceManager OpenAccessEnhancedGetPersistenceManager()
		{
			if ((this.OpenAccessEnhancedStateManager == null)) return null;
			return OpenAccessEnhancedStateManager.GetPersistenceManager(this);
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public object OpenAccessEnhancedGetObjectId()
		{
			if ((this.OpenAccessEnhancedStateManager == null)) return null;
			return OpenAccessEnhancedStateManager.getObjectId(this);
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public object OpenAccessEnhancedGetTransactionalObjectId()
		{
			if ((this.OpenAccessEnhancedStateManager == null)) return null;
			return OpenAccessEnhancedStateManager.getTransactionalObjectId(this);
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public virtual void OpenAccessEnhancedReplaceStateManager(StateManager a)
		{
			// An attached object lets its current manager decide the replacement, which allows
			// that manager to refuse or hand over ownership. Only an unattached object takes the
			// new manager directly.
			if ((OpenAccessEnhancedStateManager != null)) OpenAccessEnhancedStateManager = OpenAccessEnhancedStateManager.replacingStateManager(this, a); else OpenAccessEnhancedStateManager = a;
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public virtual void OpenAccessEnhancedReplaceField(int a)
		{
			// The slot number passed in is absolute. Subtracting the inherited count gives the
			// local index used in the case labels.
			switch ((a - OpenAccessEnhancedInheritedFieldCount))
			{
				case 0:
					{
						regionDescription = (string)OpenAccessEnhancedStateManager.replacingStringField(this, a);
						break;
					}

				case 1:
					{
						regionID = (int)OpenAccessEnhancedStateManager.replacingIntField(this, a);
						break;
					}

				case 2:
					{
						territories = (IList<Territory>)OpenAccessEnhancedStateManager.replacingObjectField(this, a);
						break;
					}

				default:
					// Region has no base persistent class, so any index outside 0..2 is an error
					// rather than something to pass on to a base.
					throw new System.MemberAccessException("Internal error: struct slot access (replaceField_invalidSlotNumber, slot=-1)");
			}
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public virtual void OpenAccessEnhancedProvideField(int a)
		{
			switch ((a - OpenAccessEnhancedInheritedFieldCount))
			{
				case 0:
					{
						OpenAccessEnhancedStateManager.providedStringField(this, a, regionDescription);
						break;
					}

				case 1:
					{
						OpenAccessEnhancedStateManager.providedIntField(this, a, regionID);
						break;
					}

				case 2:
					{
						OpenAccessEnhancedStateManager.providedObjectField(this, a, territories);
						break;
					}

				default:
					throw new System.MemberAccessException("Internal error: struct slot access (provideField_invalidSlotNumber, slot=-1)");
			}
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public virtual void OpenAccessEnhancedCopyField(int a)
		{
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public void OpenAccessEnhancedPreSerialize()
		{
			if ((this.OpenAccessEnhancedStateManager == null)) return;
			OpenAccessEnhancedStateManager.preSerialize(this);
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public virtual void OpenAccessEnhancedReplaceFlags()
		{
			if ((this.OpenAccessEnhancedStateManager == null)) return;
			OpenAccessEnhancedFlags = OpenAccessEnhancedStateManager.replacingFlags(this);
		}
		
		/// <summary>
		/// Applies each slot in the order given. An empty array does nothing.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]public void OpenAccessEnhancedReplaceFields(int[] a)
		{
			for (int i = 0; (i < a.Length); i = (i + 1))
			{
				OpenAccessEnhancedReplaceField(a[i]);
			}
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public void OpenAccessEnhancedProvideFields(int[] a)
		{
			for (int i = 0; (i < a.Length); i = (i + 1))
			{
				OpenAccessEnhancedProvideField(a[i]);
			}
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public void OpenAccessEnhancedCopyFields(Object a, int[] b)
		{
		}
		
		static Region()
		{
			// The slot count and the three FieldInfo entries must agree with
			// OpenAccessEnhancedGetManagedFieldCount and with the cases in the switches.
			OpenAccessEnhancedSlotCount = 3;
			FieldInfo[] a = new FieldInfo[3];
			a[0] = typeof(Region).GetField("regionDescription", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.Public | System.Reflection.BindingFlags.NonPublic);
			a[1] = typeof(Region).GetField("regionID", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.Public | System.Reflection.BindingFlags.NonPublic);
			a[2] = typeof(Region).GetField("territories", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.Public | System.Reflection.BindingFlags.NonPublic);
			// A null base type registers Region as a root persistent class. The new Region()
			// instance is passed to the registry as a prototype.
			System.Type b = null;
			Telerik.OpenAccess.RT.PersistentClassesRegistry.RegisterType(typeof(Region), a, b, new Region());
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public static int OpenAccessEnhancedGetManagedFieldCount()
		{
			// Total slots up to and including this class. Subclasses use this as their starting
			// offset.
			return 3 + OpenAccessEnhancedInheritedFieldCount;
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public virtual void OpenAccessEnhancedCopyKeyFieldsToObjectId(ObjectIdFieldSupplier a, object b)
		{
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public virtual void OpenAccessEnhancedCopyKeyFieldsToObjectId(object a)
		{
			IntIdentity b = (IntIdentity)a;
			// Always throws, because Region uses a single-field int identity. The cast runs first,
			// so an argument of the wrong type fails with InvalidCastException instead.
			throw new System.MemberAccessException("Called CopyKeyFieldsToOjectId with Single Field Id.");
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public virtual void OpenAccessEnhancedCopyKeyFieldsFromObjectId(ObjectIdFieldConsumer a, object b)
		{
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]protected virtual void OpenAccessEnhancedCopyKeyFieldsFromObjectId(object a)
		{
			IntIdentity b = (IntIdentity)a;
			// Fills regionID from the key of the IntIdentity, so the identity getter can read the
			// field directly afterwards.
			regionID = (int)((SingleFieldIdentityBase<int>)b).getKey();
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public virtual object OpenAccessEnhancedNewObjectIdInstance()
		{
			return new IntIdentity(typeof(Region), regionID);
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public virtual object OpenAccessEnhancedNewObjectIdInstance(string a)
		{
			return new IntIdentity(typeof(Region), a);
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public virtual PersistenceCapable OpenAccessEnhancedNewInstance(StateManager a, object b)
		{
			// Order matters: attach the manager first, then fetch the flags from it, then copy the
			// key from the object id.
			Region c = new Region();
			c.OpenAccessEnhancedReplaceStateManager(a);
			c.OpenAccessEnhancedReplaceFlags();
			c.OpenAccessEnhancedCopyKeyFieldsFromObjectId(b);
			return c;
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public virtual PersistenceCapable OpenAccessEnhancedNewInstance(StateManager a)
		{
			Region b = new Region();
			b.OpenAccessEnhancedReplaceStateManager(a);
			b.OpenAccessEnhancedReplaceFlags();
			return b;
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]protected virtual object OpenAccessEnhancedMemberwiseClone()
		{
			// PreSerialize runs before copying so the manager can act on this instance before its
			// fields are duplicated.
			OpenAccessEnhancedPreSerialize();
			PersistentClasses.Region loc5 = (PersistentClasses.Region)MemberwiseClone();
			// The clone is detached by clearing its manager. It keeps flags set to 1, so its
			// getters and setters fall through to plain field access.
			loc5.OpenAccessEnhancedFlags = 1;
			loc5.OpenAccessEnhancedStateManager = null;
			return loc5;
		}
    }
}
