/*
 * Carries the string the worker reports for a drop, which is passed unchanged to Dropped handlers.
 */
namespace Drarivan.NotateXpressSdk
{
    /// <summary>
    /// Summary description for DroppedEventArgs.
    /// </summary>
    public class DroppedEventArgs
    {
        internal string lblDroppedData;

        public string DroppedData { get { return lblDroppedData; } set { lblDroppedData = value; } }

		public DroppedEventArgs()
		{
		}
	}
}
