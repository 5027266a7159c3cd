namespace Drarivan.TwainProSdk
{
    /// <summary>
    /// Top is 0 and the default. Center is 2, the same layout HorizontalAlignment uses.
    /// </summary>
    public enum VerticalAlignment
    {
        Top = 0,
        Bottom = 1,
        Center = 2
    }
}
