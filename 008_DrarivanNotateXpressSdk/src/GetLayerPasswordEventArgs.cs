/*
 * Carries a layer name to RequestLayerPassword handlers and brings back the password they set. The
 * component starts LayerPassword empty and returns the handler's value to the worker.
 */
namespace Drarivan.NotateXpressSdk
{
    /// <summary>
    /// Summary description for GetLayerPasswordEventArgs.
    /// </summary>
    public class GetLayerPasswordEventArgs
    {
        internal string lblLayerName;
        internal string lblLayerPassword;

        public string LayerName { get { return lblLayerName; } set { lblLayerName = value; } }

        public string LayerPassword { get { return lblLayerPassword; } set { lblLayerPassword = value; } }

		public GetLayerPasswordEventArgs()
		{
		}
	}
}
