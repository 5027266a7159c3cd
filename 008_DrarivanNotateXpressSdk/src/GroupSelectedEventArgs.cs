/*
 * Carries the group the worker reports as selected, looked up in its layer's groups; it is null
 * when that group is not mirrored.
 */
namespace Drarivan.NotateXpressSdk
{
    /// <summary>
    /// Summary description for GroupSelectedEventArgs.
    /// </summary>
    public class GroupSelectedEventArgs
    {
        internal Group lblGroup;

        public Group Group { get { return lblGroup; } set { lblGroup = value; } }

		public GroupSelectedEventArgs()
		{
		}
	}
}
