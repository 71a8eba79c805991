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
    /// <summary>
    /// Book adds one slot, pages, after all of Product's slots.
    /// </summary>
    [Persistent]
    public class Book: Product
    {
		private int pages;
		
		private static readonly int OpenAccessEnhancedInheritedFieldCount;
		private static readonly int OpenAccessEnhancedSlotCount;
		[EditorBrowsable(EditorBrowsableState.Never)]public static int OpenAccessEnhancedGetpages(Book a)
		{
			// Same rule as Region's description getter: the manager is asked only when the flags
			// are positive, a manager is present and the slot is not loaded.
			if ((a.OpenAccessEnhancedFlags > 0))
			{
				StateManager location0 = a.OpenAccessEnhancedStateManager;
				if ((object)location0 != null)
				{
					int id = 0 + OpenAccessEnhancedInheritedFieldCount;
					if ((!location0.isLoaded(a, id)))
					{
						return location0.getIntField(a, id, a.pages);
					}
				}
			}
			return a.pages;
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public static void OpenAccessEnhancedSetpages(Book a, int b)
		{
			if ((a.OpenAccessEnhancedFlags != 0))
			{
				StateManager location1 = a.OpenAccessEnhancedStateManager;
				if ((object)location1 != null)
				{
					location1.setIntField(a, 0 + OpenAccessEnhancedInheritedFieldCount, a.pages, b);
				}
				else
				{
					a.pages = (int)b;
				}
			}
			else
			{
				a.pages = (int)b;
			}
		}
		
		/// <summary>
		/// The parameterless constructor is private. The static constructor and NewInstance use it
		/// to create blank instances that the mapping layer then fills.
		/// </summary>
		private Book()
        {            
        }

        public Book(int pages)
        {
			// Goes through the setter. A new Book has no manager and flags of 0, so this is a
			// direct field write.
			OpenAccessEnhancedSetpages(this,pages);
        }

		public int Pages
		{
			get { return OpenAccessEnhancedGetpages(this); }
			set { OpenAccessEnhancedSetpages(this,value); }
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public override void OpenAccessEnhancedReplaceField(int a)
		{
			// For example, if Product manages 3 slots, pages is absolute slot 3 and local index 0.
			// Lower indices become negative and fall to the base class.
			switch ((a - OpenAccessEnhancedInheritedFieldCount))
			{
				case 0:
					{
						pages = (int)OpenAccessEnhancedStateManager.replacingIntField(this, a);
						break;
					}

				default:
					// Lower slots belong to Product, so they are delegated to the base instead of
					// throwing.
					base.OpenAccessEnhancedReplaceField(a);
					break;
			}
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public override void OpenAccessEnhancedProvideField(int a)
		{
			switch ((a - OpenAccessEnhancedInheritedFieldCount))
			{
				case 0:
					{
						OpenAccessEnhancedStateManager.providedIntField(this, a, pages);
						break;
					}

				default:
					base.OpenAccessEnhancedProvideField(a);
					break;
			}
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public override void OpenAccessEnhancedCopyField(int a)
		{
		}
		
		static Book()
		{
			OpenAccessEnhancedSlotCount = 1;
			// Must be set before pages' offset is used. Book's slots begin right after all of
			// Product's slots.
			OpenAccessEnhancedInheritedFieldCount = Product.OpenAccessEnhancedGetManagedFieldCount();
			FieldInfo[] a = new FieldInfo[1];
			a[0] = typeof(Book).GetField("pages", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.Public | System.Reflection.BindingFlags.NonPublic);
			// Passing Product as the base type registers Book as its subclass, so Product's slots
			// are part of a Book's field set.
			System.Type b = typeof(Product);
			Telerik.OpenAccess.RT.PersistentClassesRegistry.RegisterType(typeof(Book), a, b, new Book());
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public static int OpenAccessEnhancedGetManagedFieldCount()
		{
			// With the example above, Product's 3 slots plus pages gives 4.
			return 1 + OpenAccessEnhancedInheritedFieldCount;
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public override PersistenceCapable OpenAccessEnhancedNewInstance(StateManager a, object b)
		{
			// Unlike Region, the object id argument b is ignored here, so no key fields are copied
			// into the new instance.
			Book c = new Book();
			c.OpenAccessEnhancedReplaceStateManager(a);
			c.OpenAccessEnhancedReplaceFlags();
			return c;
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]public override PersistenceCapable OpenAccessEnhancedNewInstance(StateManager a)
		{
			Book b = new Book();
			b.OpenAccessEnhancedReplaceStateManager(a);
			b.OpenAccessEnhancedReplaceFlags();
			return b;
		}
		
		[EditorBrowsable(EditorBrowsableState.Never)]protected override object OpenAccessEnhancedMemberwiseClone()
		{
			// Detaching and the flags are handled by the base clone. Book adds nothing to it.
			PersistentClasses.Book loc1 = (PersistentClasses.Book)base.OpenAccessEnhancedMemberwiseClone();
			return loc1;
		}

    }

}
