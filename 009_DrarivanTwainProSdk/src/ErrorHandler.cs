using System;
using System.Runtime.InteropServices;

namespace Drarivan.TwainProSdk
{
	internal static class Constants
	{
		internal const int SUCCESS = 0;
	}

	/// <summary>
	/// Turns a worker status other than SUCCESS into an exception that names the status and the
	/// device's TWAIN condition.
	/// </summary>
	internal static class ErrorHandler
	{
		internal static void HandleError(IntPtr id, int status)
		{
			string condition = "";
			if (WorkerImports.WorkerGetTwainConditionDescription(id, out IntPtr text) == Constants.SUCCESS && text != IntPtr.Zero)
			{
				condition = Marshal.PtrToStringAnsi(text);
			}
			throw new TwainProException(status, ("TwainPRO error " + status + ". " + condition).Trim());
		}
	}

	public class TwainProException : Exception
	{
		public TwainProException(int number, string message) : base(message)
		{
			Number = number;
		}

		public int Number { get; }
	}

	public class FileCreateException : TwainProException
	{
		public FileCreateException(int number, string message) : base(number, message) { }
	}

	public class InternalErrorException : TwainProException
	{
		public InternalErrorException(string message) : base(0, message) { }
	}
}

namespace Drarivan.TwainProSdk
{
	/// <summary>
	/// The container kind the worker reports for a capability; 0 is one value, as GetCapability
	/// reads it.
	/// </summary>
	internal enum ContainerType
	{
		OneValue = 0
	}
}
