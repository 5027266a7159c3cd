/*
 * Carries an input coordinate pair as ints and an output pair as doubles for MappingOutput. The
 * component seeds NewX and NewY from the worker and returns the handlers' final values to it.
 */
namespace Drarivan.NotateXpressSdk
{
    /// <summary>
    /// Summary description for MappingOutputEventArgs.
    /// </summary>
    public class MappingOutputEventArgs
    {
        internal int lblX;
        internal int lblY;
        internal double lblNewX;
        internal double lblNewY;

        public int X { get { return lblX; } set { lblX = value; } }
		
        public int Y { get { return lblY; } set { lblY = value; } }

        public double NewX { get { return lblNewX; } set { lblNewX = value; } }

        public double NewY { get { return lblNewY; } set { lblNewY = value; } }

        public MappingOutputEventArgs()
		{
		}
	}
}
