/*
 * Left is 0 and the default. Center is 2, so the numbers do not run left to right.
 */
namespace Drarivan.TwainProSdk
{
    public enum HorizontalAlignment
    {
        Left = 0,
        Right = 1,
        Center = 2
    }
}
