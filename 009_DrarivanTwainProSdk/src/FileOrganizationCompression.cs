/*
 * Default is 0, so an unset value means Default rather than either explicit layout.
 */
namespace Drarivan.TwainProSdk
{
	public enum FileOrganizationCompression
	{
		Default = 0,
		Sequential = 1,
		RandomAccess = 2
	}
}
