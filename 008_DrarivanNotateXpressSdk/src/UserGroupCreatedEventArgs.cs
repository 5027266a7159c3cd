/*
 * Carries the layer and the newly created group to UserGroupCreated handlers. The component adds
 * the group to the managed collection first if it was missing.
 */
namespace Drarivan.NotateXpressSdk
{
    /// <summary>
    /// Summary description for UserGroupCreatedEventArgs.
    /// </summary>
    public class UserGroupCreatedEventArgs
    {
        internal Layer lblLayer;
        internal Group lblGroup;

        public Layer Layer { get { return lblLayer; } set { lblLayer = value; } }

        public Group Group { get { return lblGroup; } set { lblGroup = value; } }

        public UserGroupCreatedEventArgs()
        {
        }
    }
}
