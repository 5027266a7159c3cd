/*
 * Converts between bool and 32- or 64-bit integers: true becomes 1, false 0, and any nonzero
 * integer, such as -5, reads back as true.
 */
namespace Drarivan.NotateXpressSdk
{
	/// <summary>
	/// Conversion helpers between booleans and integers.
	/// </summary>
	internal class HelperNX
	{
		private HelperNX()
		{
		}
		internal static int Bool2Int32(bool Val)
		{
			return (Val ? 1 : 0);
		}

		internal static bool Int322Bool(int Val)
		{
			return (Val != 0);
		}

		internal static long Bool2Int64(bool Val)
		{
			return (Val ? 1 : 0);
		}

		internal static bool Int642Bool(long Val)
		{
			return (Val != 0);
		}

	}
}
