/*
 * Adds a persisted page count to Product and routes every read and write of it through the
 * persistence runtime's state manager. The Pages property and the public constructor call the
 * static get/set helpers. Those helpers consult the state manager when one is attached and the
 * flags allow it; otherwise they touch the field directly. The slot index of pages is its local
 * position offset by Product's managed field count. That count is set once in the static
 * constructor and shared by the helpers, ReplaceField, ProvideField and the field count reported
 * to subclasses.
 */
using System;
using System.ComponentModel;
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
    [Persistent]
    public class Book: Product
    {
		/// <summary>
		/// Local slot 0. Its absolute index is this plus OpenAccessEnhancedInheritedFieldCount, and
		/// it must stay registered as fields[0] in the static constructor so the two agree.
		/// </summary>
		private int pages;
		
		/// <summary>
		/// Number of managed fields claimed by Product and its bases. It is added to every local
		/// slot so Book's fields come after the inherited ones.
		/// </summary>
		private static readonly int OpenAccessEnhancedInheritedFieldCount;
		private static readonly int OpenAccessEnhancedSlotCount;
		[EditorBrowsable(EditorBrowsableState.Never)]public static int OpenAccessEnhancedGetpages(Book instance)
		{
			// Only a positive flag value with an attached state manager and an unloaded slot sends
			// the read to the state manager. For example, with an inherited count of 3, an
			// unloaded pages is fetched as field 3. In every other case the raw field is returned.
			if ((instance.OpenAccessEnhancedFlags > 0))
			{
				StateManager stateManager = instance.OpenAccessEnhancedStateManager;
				if (stateManager != null)
				{
					int fieldIndex = 0 + OpenAccessEnhancedInheritedFieldCount;
					if ((!stateManager.isLoaded(instance, fieldIndex)))
					{
						return stateManager.getIntField(instance, fieldIndex, instance.pages);
					}
				}
			}
			return instance.pages;
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public static void OpenAccessEnhancedSetpages(Book instance, int value)
		{
			// The setter tests != 0 rather than > 0, so a negative flag value still reports the
			// write, with old and new values, to an attached state manager.
			if ((instance.OpenAccessEnhancedFlags != 0))
			{
				StateManager stateManager = instance.OpenAccessEnhancedStateManager;
				if (stateManager != null)
				{
					stateManager.setIntField(instance, 0 + OpenAccessEnhancedInheritedFieldCount, instance.pages, value);
				}
				else
				{
					instance.pages = value;
				}
			}
			else
			{
				instance.pages = value;
			}
		}
		
		private Book()
        {            
        }

        public Book(int pages)
        {
			OpenAccessEnhancedSetpages(this,pages);
        }

		public int Pages
		{
			get { return OpenAccessEnhancedGetpages(this); }
			set { OpenAccessEnhancedSetpages(this,value); }
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public override void OpenAccessEnhancedReplaceField(int index)
		{
			// Subtracting the inherited count turns an absolute index into a local slot. Any index
			// that is not Book's own goes to Product's implementation.
			switch ((index - OpenAccessEnhancedInheritedFieldCount))
			{
				case 0:
					{
						pages = OpenAccessEnhancedStateManager.replacingIntField(this, index);
						break;
					}

				default:
					base.OpenAccessEnhancedReplaceField(index);
					break;
			}
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public override void OpenAccessEnhancedProvideField(int index)
		{
			switch ((index - OpenAccessEnhancedInheritedFieldCount))
			{
				case 0:
					{
						OpenAccessEnhancedStateManager.providedIntField(this, index, pages);
						break;
					}

				default:
					base.OpenAccessEnhancedProvideField(index);
					break;
			}
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public override void OpenAccessEnhancedCopyField(int index)
		{
		}
		
		static Book()
		{
			OpenAccessEnhancedSlotCount = 1;
			// Reading Product's static count runs Product's static constructor first, so the
			// offset is fixed before any index arithmetic in this class.
			OpenAccessEnhancedInheritedFieldCount = Product.OpenAccessEnhancedGetManagedFieldCount();
			FieldInfo[] fields = new FieldInfo[1];
			fields[0] = typeof(Book).GetField("pages", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.Public | System.Reflection.BindingFlags.NonPublic);
			System.Type baseType = typeof(Product);
			// Registers the type with its single field, its persistent base type and a fresh
			// instance built with the private constructor.
			Telerik.OpenAccess.RT.PersistentClassesRegistry.RegisterType(typeof(Book), fields, baseType, new Book());
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public static int OpenAccessEnhancedGetManagedFieldCount()
		{
			// Lets a subclass find where its own slots begin: with an inherited count of 3 this
			// returns 4.
			return 1 + OpenAccessEnhancedInheritedFieldCount;
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public override PersistenceCapable OpenAccessEnhancedNewInstance(StateManager sm, object oid)
		{
			// Unlike Region, the object id argument oid is ignored here, so no key fields are copied
			// into the new instance.
			Book result = new Book();
			result.OpenAccessEnhancedReplaceStateManager(sm);
			result.OpenAccessEnhancedReplaceFlags();
			return result;
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public override PersistenceCapable OpenAccessEnhancedNewInstance(StateManager sm)
		{
			Book result = new Book();
			result.OpenAccessEnhancedReplaceStateManager(sm);
			result.OpenAccessEnhancedReplaceFlags();
			return result;
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]protected override object OpenAccessEnhancedMemberwiseClone()
		{
			return base.OpenAccessEnhancedMemberwiseClone();
		}

    }

}
