namespace Drarivan.TwainProSdk
{
	/// <summary>
	/// TwsxMemory is 2, so the two named values are not consecutive.
	/// </summary>
	public enum TransferMode
	{
		TwsxNative = 0,
		TwsxMemory = 2
	}
}
