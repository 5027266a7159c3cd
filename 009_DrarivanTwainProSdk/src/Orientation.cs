/*
 * Rotations are numbered 0 to 6. The obsolete TworPortrait and TworLandscape reuse 0 and 3, the
 * values of TworRot0 and TworRot270.
 */
namespace Drarivan.TwainProSdk
{
	public enum Orientation
    {
        TworRot0 = 0,
        TworRot90 = 1,
        TworRot180 = 2,
        TworRot270 = 3,
        TworAuto = 4,
        TworAutoText = 5,
        TworAutoPicture = 6,
		// Obsolete values
        TworPortrait = 0,
        TworLandscape = 3
    }
}
