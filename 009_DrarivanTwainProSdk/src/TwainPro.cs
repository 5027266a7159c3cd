using System;

namespace Drarivan.TwainProSdk
{
	/// <summary>
	/// The component that hosts TwainDevice: it loads the worker, opens its workspace and holds the
	/// licensing.
	/// </summary>
	public class TwainPro : IDisposable
	{
		private IntPtr workspace;
		private IntPtr helperWindow;
		private readonly Licensing licensing;

		public TwainPro()
		{
			WorkerImports.LoadWorkerDllFromResource();
			int status = WorkerImports.WorkerInitialize(out workspace, "TwainPRO", 0);
			if (status != Constants.SUCCESS)
			{
				ErrorHandler.HandleError(workspace, status);
			}
			WorkerImports.WorkerCreateHelperWindow(workspace, out helperWindow);
			licensing = new Licensing(workspace);
		}

		public Licensing Licensing
		{
			get { return licensing; }
		}

		internal IntPtr Worker
		{
			get { return workspace; }
		}

		internal IntPtr ParentWindowHandle
		{
			get { return helperWindow; }
		}

		/// <summary>
		/// 1 is the run mode; 0 would be design mode.
		/// </summary>
		internal int GetDRMode()
		{
			return 1;
		}

		public void Dispose()
		{
			if (workspace == IntPtr.Zero)
				return;
			WorkerImports.WorkerDestroyWorkspace(workspace);
			workspace = IntPtr.Zero;
			WorkerImports.UnloadWorkerDll();
		}
	}
}
