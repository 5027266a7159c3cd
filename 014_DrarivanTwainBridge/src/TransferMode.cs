namespace DrarivanTwainBridge
{
    /// <summary>
    /// Transfer Mode Enumeration
    /// </summary>
    public enum TransferMode
    {
        /// <summary>
        /// Native transfer mode.
        /// </summary>
        TwsxNative = 0,

        /// <summary>
        /// Memory buffer transfer mode.
        /// </summary>
        TwsxMemory = 2
    }
}
