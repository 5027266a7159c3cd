/*
 * Carries the layer and the destroyed group to UserGroupDestroyed handlers. The group is whatever
 * the managed collection still holds for that id, possibly null.
 */
namespace Drarivan.NotateXpressSdk
{
    /// <summary>
    /// Summary description for UserGroupDestroyedEventArgs.
    /// </summary>
    public class UserGroupDestroyedEventArgs
    {
        internal Layer lblLayer;
        internal Group lblGroup;

        public Layer Layer { get { return lblLayer; } set { lblLayer = value; } }

        public Group Group { get { return lblGroup; } set { lblGroup = value; } }

        public UserGroupDestroyedEventArgs()
        {
        }
    }
}
