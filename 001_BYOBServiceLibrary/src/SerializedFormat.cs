/*
 * Defines a two-member enum whose values are fixed at 0 and 1.
 */
namespace BYOBServiceLibrary
{
    public enum SerializedFormat
    {
        /// <summary>
        /// Zero makes Binary the default value of any unassigned field of this type.
        /// </summary>
        Binary = 0,
        Document = 1
    }
}
