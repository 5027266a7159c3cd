namespace Drarivan.TwainProSdk
{
    /// <summary>
    /// Values are implicit, 0 to 2 in declaration order, so Production is the default.
    /// </summary>
    public enum ErrorLevel
    {
        Production,
        Development,
        Detailed
    }
}
