/*
 * Carries a single boolean flag, Out, which the constructor sets to false and any handler may
 * change.
 */
namespace Drarivan.NotateXpressSdk
{
    /// <summary>
    /// Summary description for DesignRunEventArgs.
    /// </summary>
    public class DesignRunEventArgs
    {
        internal bool lblOut;

        public bool Out { get { return lblOut; } set { lblOut = value; } }

        public DesignRunEventArgs()
        {
            lblOut = false;
        }
    }
}
