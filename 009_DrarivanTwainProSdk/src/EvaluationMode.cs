namespace Drarivan.TwainProSdk
{
	/// <summary>
	/// Automatic is implicitly 0 and therefore the default; Timeout is 1.
	/// </summary>
	public enum EvaluationMode
	{
		Automatic,
		Timeout
	}
}
