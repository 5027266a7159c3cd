/*
 * Carries an input coordinate pair as doubles and an output pair as ints for MappingInput. The
 * component seeds NewX and NewY from the worker's values and sends back whatever the handlers
 * leave there.
 */
namespace Drarivan.NotateXpressSdk
{
    /// <summary>
    /// Summary description for MappingInputEventArgs.
    /// </summary>
    public class MappingInputEventArgs
    {
        internal double lblX;
        internal double lblY;
        internal int lblNewX;
        internal int lblNewY;

        public double X { get { return lblX; } set { lblX = value; } }

        public double Y { get { return lblY; } set { lblY = value; } }
		
		public int NewX { get { return lblNewX; } set { lblNewX = value; } }

		public int NewY { get { return lblNewY; } set { lblNewY = value; } }

        public MappingInputEventArgs()
		{
		}
	}
}
