/*
 * Maps a region with an integer identity, a description and a list of territories onto the
 * persistence runtime's slot-based field protocol. Public properties delegate to static get/set
 * helpers, which either go through the attached state manager or use the backing field directly.
 * The state manager calls back into ReplaceField and ProvideField with absolute indices to load
 * and read fields. The static constructor registers the three fields in the same slot order those
 * switches use. Region declares the state manager and flags fields itself and builds IntIdentity
 * object ids from regionID.
 */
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
    [Persistent(IdentityField="regionID")]
    public class Region: PersistenceCapable
    {
		/// <summary>
		/// Identity field named in the Persistent attribute. It is local slot 1 and is the key
		/// copied into and out of IntIdentity.
		/// </summary>
		private int regionID;
		private string regionDescription;
		
		/// <summary>
		/// Never assigned, so it stays 0 and each local slot equals its absolute index.
		/// </summary>
		private static readonly int OpenAccessEnhancedInheritedFieldCount;
		/// <summary>
		/// Null while the object is transient. The helpers then fall back to plain field access,
		/// and the status queries return false or null.
		/// </summary>
		[NonSerialized]protected StateManager OpenAccessEnhancedStateManager;
		/// <summary>
		/// Filled from the state manager by ReplaceFlags. Getters consult the state manager only
		/// when this is positive, setters whenever it is non-zero, and clones get 1.
		/// </summary>
		[NonSerialized]protected short OpenAccessEnhancedFlags;
		private static readonly int OpenAccessEnhancedSlotCount;
		[EditorBrowsable(EditorBrowsableState.Never)]public static int OpenAccessEnhancedGetregionID(Region instance)
		{
			// Reads the identity field directly, with no loaded check and no flag test.
			return instance.regionID;
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public static void OpenAccessEnhancedSetregionID(Region instance, int value)
		{
			// Unlike the description setter, this ignores the flags and reports the change
			// whenever a state manager is attached.
			StateManager stateManager = instance.OpenAccessEnhancedStateManager;
			if (stateManager != null)
			{
				stateManager.setIntField(instance, 1 + OpenAccessEnhancedInheritedFieldCount, instance.regionID, value);
			}
			else
			{
				instance.regionID = value;
			}
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public static string OpenAccessEnhancedGetregionDescription(Region instance)
		{
			// Lazy loading applies only when the flags are positive, a state manager is attached
			// and slot 0 is not yet loaded; otherwise the raw field is returned.
			if ((instance.OpenAccessEnhancedFlags > 0))
			{
				StateManager stateManager = instance.OpenAccessEnhancedStateManager;
				if (stateManager != null)
				{
					int fieldIndex = 0 + OpenAccessEnhancedInheritedFieldCount;
					if ((!stateManager.isLoaded(instance, fieldIndex)))
					{
						return stateManager.getStringField(instance, fieldIndex, instance.regionDescription);
					}
				}
			}
			return instance.regionDescription;
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public static void OpenAccessEnhancedSetregionDescription(Region instance, string value)
		{
			if ((instance.OpenAccessEnhancedFlags != 0))
			{
				StateManager stateManager = instance.OpenAccessEnhancedStateManager;
				if (stateManager != null)
				{
					stateManager.setStringField(instance, 0 + OpenAccessEnhancedInheritedFieldCount, instance.regionDescription, value);
				}
				else
				{
					instance.regionDescription = value;
				}
			}
			else
			{
				instance.regionDescription = value;
			}
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public static IList<Territory> OpenAccessEnhancedGetterritories(Region instance)
		{
			// The territory slot is checked for being loaded regardless of the flags, so an
			// attached state manager can supply the list on first access.
			StateManager stateManager = instance.OpenAccessEnhancedStateManager;
			if (stateManager != null)
			{
				int fieldIndex = 2 + OpenAccessEnhancedInheritedFieldCount;
				if ((!stateManager.isLoaded(instance, fieldIndex)))
				{
					return (IList<Territory>) stateManager.getObjectField(instance, fieldIndex, instance.territories);
				}
			}
			return instance.territories;
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public static void OpenAccessEnhancedSetterritories(Region instance, IList<Territory> value)
		{
			StateManager stateManager = instance.OpenAccessEnhancedStateManager;
			if (stateManager != null)
			{
				stateManager.setObjectField(instance, 2 + OpenAccessEnhancedInheritedFieldCount, instance.territories, value);
			}
			else
			{
				instance.territories = value;
			}
		}
		/// <summary>
		/// Starts as an empty List so a transient Region has a usable collection. The state manager
		/// can later replace the reference through slot 2.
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


		[FieldAlias("territories")]
		public IList<Territory> Territories
		{
			// Read-only: callers change the list's contents, while the reference itself changes
			// only through the static setter or the state manager.
			get { return OpenAccessEnhancedGetterritories(this); }
		}

		[EditorBrowsable(EditorBrowsableState.Never)]public bool OpenAccessEnhancedIsPersistent()
		{
			// A transient object reports false for every status query.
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
		
		[EditorBrowsable(EditorBrowsableState.Never)]public bool OpenAccessEnhancedIsDirty(string fieldName)
		{
			if ((this.OpenAccessEnhancedStateManager == null)) return false;
			return OpenAccessEnhancedStateManager.isDirty(this, fieldName);
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public bool OpenAccessEnhancedIsDeleted()
		{
			if ((this.OpenAccessEnhancedStateManager == null)) return false;
			return OpenAccessEnhancedStateManager.isDeleted(this);
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public void OpenAccessEnhancedMakeDirty(string fieldName)
		{
			if ((this.OpenAccessEnhancedStateManager == null)) return;
			OpenAccessEnhancedStateManager.makeDirty(this, fieldName);
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public IPersistenceManager OpenAccessEnhancedGetPersistenceManager()
		{
			// With no state manager there is no persistence manager to return, so the result is
			// null.
			if ((this.OpenAccessEnhancedStateManager == null)) return null;
			return OpenAccessEnhancedStateManager.GetPersistenceManager(this);
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public object OpenAccessEnhancedGetObjectId()
		{
			if ((this.OpenAccessEnhancedStateManager == null)) return null;
			// A transient object has no object id and yields null.
			return OpenAccessEnhancedStateManager.getObjectId(this);
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public object OpenAccessEnhancedGetTransactionalObjectId()
		{
			if ((this.OpenAccessEnhancedStateManager == null)) return null;
			return OpenAccessEnhancedStateManager.getTransactionalObjectId(this);
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public virtual void OpenAccessEnhancedReplaceStateManager(StateManager sm)
		{
			// When a state manager is already attached, the field takes whatever
			// replacingStateManager returns for sm. Only an object with no state manager takes sm
			// directly.
			if ((OpenAccessEnhancedStateManager != null)) OpenAccessEnhancedStateManager = OpenAccessEnhancedStateManager.replacingStateManager(this, sm); else OpenAccessEnhancedStateManager = sm;
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public virtual void OpenAccessEnhancedReplaceField(int index)
		{
			// The slot order must match the fields array in the static constructor: 0 is the
			// description, 1 the identity, 2 the territories. Any other index throws, because
			// there is no base implementation to delegate to.
			switch ((index - OpenAccessEnhancedInheritedFieldCount))
			{
				case 0:
					{
						regionDescription = OpenAccessEnhancedStateManager.replacingStringField(this, index);
						break;
					}

				case 1:
					{
						regionID = OpenAccessEnhancedStateManager.replacingIntField(this, index);
						break;
					}

				case 2:
					{
						territories = (IList<Territory>)OpenAccessEnhancedStateManager.replacingObjectField(this, index);
						break;
					}

				default:
					throw new System.MemberAccessException("Internal error: struct slot access (replaceField_invalidSlotNumber, slot=-1)");
			}
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public virtual void OpenAccessEnhancedProvideField(int index)
		{
			// Hands the current value of the requested slot to the state manager, using the same
			// slot order and the same throwing default as ReplaceField.
			switch ((index - OpenAccessEnhancedInheritedFieldCount))
			{
				case 0:
					{
						OpenAccessEnhancedStateManager.providedStringField(this, index, regionDescription);
						break;
					}

				case 1:
					{
						OpenAccessEnhancedStateManager.providedIntField(this, index, regionID);
						break;
					}

				case 2:
					{
						OpenAccessEnhancedStateManager.providedObjectField(this, index, territories);
						break;
					}

				default:
					throw new System.MemberAccessException("Internal error: struct slot access (provideField_invalidSlotNumber, slot=-1)");
			}
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public virtual void OpenAccessEnhancedCopyField(int index)
		{
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public void OpenAccessEnhancedPreSerialize()
		{
			if ((this.OpenAccessEnhancedStateManager == null)) return;
			OpenAccessEnhancedStateManager.preSerialize(this);
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public virtual void OpenAccessEnhancedReplaceFlags()
		{
			// With no state manager attached, the flags are left unchanged.
			if ((this.OpenAccessEnhancedStateManager == null)) return;
			OpenAccessEnhancedFlags = OpenAccessEnhancedStateManager.replacingFlags(this);
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public void OpenAccessEnhancedReplaceFields(int[] indexes)
		{
			// Indexes are applied in array order. An index outside 0 to 2 throws partway through,
			// leaving the earlier slots already replaced.
			for (int i = 0; (i < indexes.Length); i = (i + 1))
			{
				OpenAccessEnhancedReplaceField(indexes[i]);
			}
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public void OpenAccessEnhancedProvideFields(int[] indexes)
		{
			for (int i = 0; (i < indexes.Length); i = (i + 1))
			{
				OpenAccessEnhancedProvideField(indexes[i]);
			}
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public void OpenAccessEnhancedCopyFields(Object other, int[] indexes)
		{
		}
		
		static Region()
		{
			// The slot count and the array order here define the index layout used by every switch
			// and helper. The base type passed is null.
			OpenAccessEnhancedSlotCount = 3;
			FieldInfo[] fields = new FieldInfo[3];
			fields[0] = typeof(Region).GetField("regionDescription", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.Public | System.Reflection.BindingFlags.NonPublic);
			fields[1] = typeof(Region).GetField("regionID", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.Public | System.Reflection.BindingFlags.NonPublic);
			fields[2] = typeof(Region).GetField("territories", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.Public | System.Reflection.BindingFlags.NonPublic);
			System.Type baseType = null;
			Telerik.OpenAccess.RT.PersistentClassesRegistry.RegisterType(typeof(Region), fields, baseType, new Region());
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public static int OpenAccessEnhancedGetManagedFieldCount()
		{
			// The inherited count is 0 here, so this returns 3, the index where a subclass's first
			// slot starts.
			return 3 + OpenAccessEnhancedInheritedFieldCount;
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public virtual void OpenAccessEnhancedCopyKeyFieldsToObjectId(ObjectIdFieldSupplier fieldSupplier, object oid)
		{
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public virtual void OpenAccessEnhancedCopyKeyFieldsToObjectId(object oid)
		{
			IntIdentity identity = (IntIdentity)oid;
			throw new System.MemberAccessException("Called CopyKeyFieldsToOjectId with Single Field Id.");
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public virtual void OpenAccessEnhancedCopyKeyFieldsFromObjectId(ObjectIdFieldConsumer fieldConsumer, object oid)
		{
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]protected virtual void OpenAccessEnhancedCopyKeyFieldsFromObjectId(object oid)
		{
			// The oid must be an IntIdentity, or the cast throws InvalidCastException. The key is
			// written straight into the field, bypassing the setter and the state manager.
			IntIdentity identity = (IntIdentity)oid;
			regionID = identity.getKey();
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public virtual object OpenAccessEnhancedNewObjectIdInstance()
		{
			// Builds the id from the current regionID, so a Region with id 5 yields an IntIdentity
			// for Region with key 5.
			return new IntIdentity(typeof(Region), regionID);
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public virtual object OpenAccessEnhancedNewObjectIdInstance(string keyAsString)
		{
			// The string key is passed through unchanged, together with the Region type.
			return new IntIdentity(typeof(Region), keyAsString);
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public virtual PersistenceCapable OpenAccessEnhancedNewInstance(StateManager sm, object oid)
		{
			Region result = new Region();
			// The state manager is attached before ReplaceFlags runs, because ReplaceFlags reads
			// the flags from it and does nothing while it is null.
			result.OpenAccessEnhancedReplaceStateManager(sm);
			result.OpenAccessEnhancedReplaceFlags();
			// The key is copied last, directly into regionID, so the new instance carries its
			// identity without a write going through the state manager.
			result.OpenAccessEnhancedCopyKeyFieldsFromObjectId(oid);
			return result;
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public virtual PersistenceCapable OpenAccessEnhancedNewInstance(StateManager sm)
		{
			Region result = new Region();
			result.OpenAccessEnhancedReplaceStateManager(sm);
			result.OpenAccessEnhancedReplaceFlags();
			return result;
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]protected virtual object OpenAccessEnhancedMemberwiseClone()
		{
			// Lets the state manager prepare the object before the copy is taken. The copy is
			// shallow, so the clone shares the original's territories list.
			OpenAccessEnhancedPreSerialize();
			PersistentClasses.Region result = (PersistentClasses.Region)MemberwiseClone();
			// With flags 1 and no state manager, the clone's getters and setters work only on its
			// own fields and no longer involve the original's state manager.
			result.OpenAccessEnhancedFlags = 1;
			result.OpenAccessEnhancedStateManager = null;
			return result;
		}
    }
}
