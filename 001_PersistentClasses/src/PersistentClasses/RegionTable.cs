/*
 * Maps a stored region to an object via Telerik OpenAccess, keyed by an integer ID, with two
 * properties that read and write their backing fields directly.
 */
using Telerik.OpenAccess;

namespace PersistentClasses
{
    /// <summary>
    /// OpenAccess takes regionID as the object's identity.
    /// </summary>
    [Persistent(IdentityField="regionID")]
	public class RegionTable
	{
		private int regionID;
		private string regionDescription;
		
        public RegionTable()
        {
        }
        
		/// <summary>
		/// FieldAlias links the property to its stored field for queries.
		/// </summary>
		[FieldAlias("regionID")]
        public int  RegionID
        {
            get
            {
                return this.regionID;
            }
            set
            {
                this.regionID = value;
            }
        }

		[FieldAlias("regionDescription")]
        public string  RegionDescription
        {
            get
            {
                return this.regionDescription;
            }
            set
            {
                this.regionDescription = value;
            }
        }

    }
}
