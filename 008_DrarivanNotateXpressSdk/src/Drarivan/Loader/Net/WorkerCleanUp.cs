/*
 * Keeps the native worker library handle and its extracted file path, and releases both when the
 * process exits. Initialize stores the two values and subscribes ProcessExitHandler to
 * ProcessExit, and WorkerLoaded reports whether a non-zero handle is stored. The handler first
 * forces a collection and waits for finalizers, then frees the library only if WorkerCanDestroy
 * agrees. It deletes the file only after the handle has been cleared.
 */
using System;
using System.IO;
using System.Runtime.InteropServices;

namespace Drarivan.Loader.Net
{

  class WorkerCleanUp
  {
    public static IntPtr hWorkerLib = IntPtr.Zero;
    public static string strFilePath;

    [DllImport("Drarivan.NotateXpress10.Common.10.0.24.0.ssm")]
    internal static extern bool WorkerCanDestroy();

    [DllImport("kernel32.dll", SetLastError = true)]
    private static extern bool FreeLibrary(IntPtr hModule);

    public static bool WorkerLoaded()
    {
      bool ret = false;

      if (IntPtr.Zero != hWorkerLib)
      {
        ret = true;
      }
      return ret;
    }

    private static EventHandler eventH = new EventHandler(ProcessExitHandler);

    public static void ProcessExitHandler(object sender, EventArgs e)
    {
      GC.Collect();
      GC.WaitForPendingFinalizers();

      // ...delete the .DLL from the file system if the packed .DLL
      // was referenced through the file system.

      if (IntPtr.Zero != hWorkerLib)
      {
        // Check the worker's reference count to see if it is alright to free the library. 
        if (true == WorkerCanDestroy())
        {
          // FreeLibrary is called until it fails, dropping every load count the process holds on
          // the module so that the file is no longer mapped when it is deleted.
          while (FreeLibrary(hWorkerLib)) 
          { }
          hWorkerLib = IntPtr.Zero;
        }
      }

      try
      {
        // When WorkerCanDestroy refused, the handle stays non-zero and the file is kept. Deletion
        // errors from locks or permissions are ignored.
        if (null != strFilePath && 
            IntPtr.Zero == hWorkerLib &&
            0 < strFilePath.Length)
        {
          File.Delete(strFilePath);
        }
      }
      catch (System.IO.IOException)
      {}
      catch (UnauthorizedAccessException)
      {}
    }

    public static void Initialize(string FilePath, IntPtr WorkerLib)
    {
      strFilePath = FilePath;
      hWorkerLib = WorkerLib;

      try
      {
        // A failed subscription is swallowed, so the exit cleanup would never run. Calling
        // Initialize again adds the handler a second time.
        AppDomain.CurrentDomain.ProcessExit += new EventHandler(ProcessExitHandler);
      }
      catch
      {}
    }
  }
}
