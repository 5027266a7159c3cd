/*
 * Values are implicit, 0 to 3 in declaration order, so SubSampling211v is 3, after SubSampling411.
 */
namespace Drarivan.TwainProSdk
{
	public enum SubSampling
	{
		SubSampling111,
		SubSampling211,
		SubSampling411,
		SubSampling211v
	}
}
