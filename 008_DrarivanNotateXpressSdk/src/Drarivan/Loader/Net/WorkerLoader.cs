using System;
using System.IO;
using System.Text;
using System.Threading;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Runtime.Serialization;

namespace Drarivan.Loader.Net
{
  /// <summary>
  /// WorkerLoaderException is the class for handling all WorkerLoader class 
  /// exceptions. 
  /// </summary>
  [Serializable()]
  class WorkerLoaderException : Exception, ISerializable
  {
    /// <summary>
    /// Default constructor for WorkerLoaderException.
    /// </summary>
    public WorkerLoaderException() : base() {}

    /// <summary>
    /// Constructor for WorkerLoaderException that allows you to set the 
    /// user defined message.
    /// </summary>
    /// <param name="message"> Exception User defined</param>
    public WorkerLoaderException(string message) : base(message) {}

    /// <summary>
    /// Constructor for WorkerLoaderException that allows you to set the
    /// user defined message and inner exception that caused the
    /// WorkerLoaderException caste.
    /// </summary>
    /// <param name="message"> Exception User defined</param>
    /// <param name="innerException"> Inner exception</param>
    public WorkerLoaderException(string message, Exception innerException) : base(message, innerException) {}
  }

  class WorkerLoader
  {
    #region Constants

    private const int _SSMHEAD_SIZEOF_NAME = 12;
    private const UInt32 _SSM_SIGNATURE    = 0x4d5353; /* "SSM" */

    public enum Platform
    {
      X86,
      X64,
      Unknown,
    }

    internal const ushort PROCESSOR_ARCHITECTURE_INTEL     = 0;
    internal const ushort PROCESSOR_ARCHITECTURE_AMD64     = 9;
    internal const ushort PROCESSOR_ARCHITECTURE_X86_WIN64 = 10;
    internal const ushort PROCESSOR_ARCHITECTURE_UNKNOWN   = 0xffff;

    private const UInt32 MAX_PATH_AND_FILENAME = 516;

    #endregion Constants

    [StructLayout(LayoutKind.Sequential)]
    [CLSCompliant(false)]
    private struct _SSMHEAD
    {
      public UInt32 Sig;
      public byte[] Name;
      public UInt16 Date;
      public UInt16 Time;
      public UInt32 UPSize;
      public Int32 WinSize;

      public _SSMHEAD(int iNameSize)
      {
        Name    = new byte[iNameSize];
        Sig     = 0;
        Date    = 0;
        Time    = 0;
        UPSize  = 0;
        WinSize = 0;
      }
    }

    [StructLayout(LayoutKind.Sequential)]
    public struct SYSTEM_INFO
    {
      public ushort processorArchitecture;
      private ushort reserved;
      public uint pageSize;
      public IntPtr minimumApplicationAddress;
      public IntPtr maximumApplicationAddress;
      public IntPtr activeProcessorMask;
      public uint numberOfProcessors;
      public uint processorType;
      public uint allocationGranularity;
      public ushort processorLevel;
      public ushort processorRevision;
    }

    #region API Declarations

    [DllImport("kernel32.dll")]
    private extern static IntPtr LoadLibrary(string strDllName);
    [DllImport("kernel32.dll")]
    private extern static UInt32 GetLongPathName(string strShortPath, [Out] System.Text.StringBuilder sbLongPath, UInt32 nBufferLength);
    [DllImport("kernel32.dll")]
    private extern static UInt32 GetSystemDirectory([Out] System.Text.StringBuilder sbSystemDir, UInt32 nBufferLength);
    [DllImport("kernel32.dll")]
    private extern static UInt32 GetWindowsDirectory([Out] System.Text.StringBuilder sbWindowsDir, UInt32 nBufferLength);
    [DllImport("kernel32.dll")]
    private extern static UInt32 GetPrivateProfileString(string strSectionName, string strKeyName, string strDefaulValue, [Out] System.Text.StringBuilder sbValue, UInt32 dwValueSize, string strIniName);
    [DllImport("kernel32.dll")]
    private extern static UInt32 GetModuleFileName(IntPtr hModule, [Out] System.Text.StringBuilder sbModuleFilename, UInt32 dwFilenameSize);

    [DllImport("kernel32.dll")]
    internal extern static void GetNativeSystemInfo(ref SYSTEM_INFO lpSystemInfo);

    #endregion API Declarations

    #region Members

    private static string m_strWorkerLibNameAndPath;
    private static IntPtr m_hWorkerLib = IntPtr.Zero;
    private static bool m_bInitialized = false;
    private static int m_iRefCount = 0;
    private static int m_iReadWriteBufferSize = 512000;

    #endregion Members


    internal WorkerLoader()
    {}

    /// <summary>
    /// This method provides a public count of the number of additional loads
    /// that have been done.
    /// </summary>
    ///
    internal int WorkerLoaderRefCount()
    {
      return m_iRefCount;
    }

    /// <summary>
    /// This method provides a check if the platform the managed codes is running on is
    /// supported by the controls.
    /// </summary>
    ///
    internal static bool CheckSupportedPlatform()
    {
      return CheckSupportedPlatform(true);
    }

    /// <summary>
    /// This method provides a check if the platform the managed code is running on is
    /// supported by the controls.  The bThrowException parameter specifies if a
    /// PlatformNotSupportedException should be thrown if the platform is not supported.
    /// </summary>
    ///
    internal static bool CheckSupportedPlatform(bool bThrowException)
    {
      if ((System.Environment.OSVersion.Version.Major == 5) && (System.Environment.OSVersion.Version.Minor == 0))
      {
        // .NET in Windows 2000 ALWAYS runs as a 32-bit process, so don't
        // try determining if we are running on a 64-bit system.  There is
        // no support at all for a x64 version of Windows 2000/NT 4.0.
        return true;
      }
      else
      {
        // Determine the processor archiecture we are running on, using GetNativeSystemInfo.
        // The .NET wrapper GetSystemInfo does not have support for the new architecture
        // constants for PROCESSOR_ARCHITECTURE_AMD64 and PROCESSOR_ARCHITECTURE_INTEL.
        SYSTEM_INFO sysInfo = new SYSTEM_INFO();
        GetNativeSystemInfo(ref sysInfo);

        switch(sysInfo.processorArchitecture)
        {
          case WorkerLoader.PROCESSOR_ARCHITECTURE_INTEL:
            return true;

          case WorkerLoader.PROCESSOR_ARCHITECTURE_AMD64:
            return true;

          default:
            if (bThrowException)
              throw new PlatformNotSupportedException("The " + System.Reflection.Assembly.GetExecutingAssembly().GetName().Name + " component does not support this environment." + sysInfo.processorArchitecture.ToString());
            else
              return false;
        }
      }
    }

    internal bool WorkerLoaderInitialize(string strWorkerDllName, string strGUID, string strResourceName)
    {
      lock (typeof(WorkerLoader))
      {
        CheckSupportedPlatform();

        if (Interlocked.Increment(ref m_iRefCount) == 1)
        {
          StringBuilder filePath = new StringBuilder((int)MAX_PATH_AND_FILENAME);
          GetSystemDirectory(filePath, MAX_PATH_AND_FILENAME);
          string strSeperator = new string(Path.DirectorySeparatorChar, 1);
          if (!filePath.ToString().EndsWith(strSeperator))
            filePath.Append(strSeperator);
          filePath.Append("PicWorkerLoaderDebug.txt");

          if (!File.Exists(filePath.ToString()))
          {
            if (!m_bInitialized)
            {
              try
              {
                LoadWorkerDllFromAssemblyResource(strWorkerDllName, strGUID, strResourceName);
                WorkerCleanUp.Initialize(GetExtractionNameAndPath(), m_hWorkerLib);
              }
              catch
              {
                Interlocked.Decrement(ref m_iRefCount);
                throw;
              }
              m_bInitialized = true;
            }
          }
        }
      }
      return m_bInitialized;
    }

    internal bool WorkerLoaded()
    {
      return WorkerCleanUp.WorkerLoaded();
    }

    internal bool WorkerLoaderTerminate()
    {
      bool bRetVal = false;

      Interlocked.Decrement(ref m_iRefCount);

      return bRetVal;
    }

    internal string GetExtractionNameAndPath()
    {
      return m_strWorkerLibNameAndPath;
    }

    /// <summary>
    ///  Extracts the worker DLL (plain or .SSM packed) from the assembly resources and loads it.
    /// </summary>
    private void LoadWorkerDllFromAssemblyResource(string strWorkerDllName, string strGUID, string strResourceName)
    {
      string strExtractionPath = "";
      bool bStuffWorked;
      Stream SSMOrResourceStream;
      System.IO.BinaryReader SSMOrResourceReader;
      _SSMHEAD SSMInfo;

      // This logic allows strResourceName to remain as previous versions.
      // It will be created with the following logic if it is not supplied.
      Assembly assem = Assembly.GetExecutingAssembly();
      if (strResourceName == null)
      {
        int lastIndex = assem.GetName().Name.LastIndexOf(".");
        if (lastIndex > -1)
        {
          // Retrieve the namespace of the linking component.
          strResourceName = assem.GetName().Name.Remove(0, lastIndex + 1);
        }
        else
        {
          strResourceName = assem.GetName().Name;
        }

        string strModifiedResourceName = strWorkerDllName.ToUpper(System.Globalization.CultureInfo.CurrentCulture);
        strModifiedResourceName = System.IO.Path.ChangeExtension(strModifiedResourceName, ".ssm");

        // Append the actual name of the worker to be loaded.
        strResourceName = strResourceName + "." + strModifiedResourceName;
      }

      // Load the requested DLL as an assembly resource...
      SSMOrResourceStream = assem.GetManifestResourceStream(strResourceName);
      if (SSMOrResourceStream == null)
      {
        throw new WorkerLoaderException("No resource found by the name of " + strResourceName);
      }

      if (SSMOrResourceStream.Length == 0)
      {
        throw new WorkerLoaderException("Zero length resource found by the name of " + strResourceName);
      }

      // ...open the resource as a stream...
      SSMOrResourceReader = new BinaryReader(SSMOrResourceStream);

      // ...create a structure to hold the .SSM information, if there is any to find...
      SSMInfo = new _SSMHEAD(_SSMHEAD_SIZEOF_NAME);
      bool bDidSSMSignatureCompare = false;
      SSMInfo.Sig = SSMOrResourceReader.ReadUInt32();
      if (_SSM_SIGNATURE == SSMInfo.Sig)
      {
        // ...if this resource to be loaded is a .SSM, read the rest of the _SSMHEAD header...
        //    ...never mind the three bytes of padding at the end of this structure...
        bDidSSMSignatureCompare = true;
        SSMInfo.Name    = SSMOrResourceReader.ReadBytes(_SSMHEAD_SIZEOF_NAME);
        SSMInfo.Date    = SSMOrResourceReader.ReadUInt16();
        SSMInfo.Time    = SSMOrResourceReader.ReadUInt16();
        SSMInfo.UPSize  = SSMOrResourceReader.ReadUInt32();
        SSMInfo.WinSize = SSMOrResourceReader.ReadInt32();
      }
      else
      {
        // ...we must be dealing with a plain DLL, reset to the start after reading the UInt32
        SSMOrResourceStream.Seek(0, System.IO.SeekOrigin.Begin);
      }

      string strSeperator = new string(Path.DirectorySeparatorChar, 1);

      // ...create the extraction path first by reading it from an
      // ini file next to the process.
      try
      {
        StringBuilder sbAssemblyLocation = new StringBuilder(Convert.ToInt32(MAX_PATH_AND_FILENAME));

        // look under the process path first
        IntPtr hProcessHandle = System.IntPtr.Zero;
        UInt32 uiPathNameLength = GetModuleFileName(hProcessHandle, sbAssemblyLocation, MAX_PATH_AND_FILENAME);
        if (uiPathNameLength > 0)
        {
          string sAssemblyLocation     = sbAssemblyLocation.ToString();
          int iLastPathSeperatorCharExe = sAssemblyLocation.LastIndexOf(Path.DirectorySeparatorChar);
          if (iLastPathSeperatorCharExe > 0)
          {
            sbAssemblyLocation.Remove(iLastPathSeperatorCharExe, (sbAssemblyLocation.Length - iLastPathSeperatorCharExe));
            sbAssemblyLocation.Append("\\pegasusworkerloader.ini");

            StringBuilder sbTempDirValueInProcessPathIniFile = new StringBuilder(Convert.ToInt32(MAX_PATH_AND_FILENAME));
            if (0 < GetPrivateProfileString("pegasusworkerloader", "tempdir", "", sbTempDirValueInProcessPathIniFile, MAX_PATH_AND_FILENAME, sbAssemblyLocation.ToString()))
            {
              if (0 < sbTempDirValueInProcessPathIniFile.Length)
              {
                if (sbTempDirValueInProcessPathIniFile[sbTempDirValueInProcessPathIniFile.Length - 1] == Path.DirectorySeparatorChar)
                {
                  sbTempDirValueInProcessPathIniFile.Remove(sbTempDirValueInProcessPathIniFile.Length - 1, 1);
                }

                strExtractionPath = sbTempDirValueInProcessPathIniFile.ToString();
              }
            }
          }
        }
      }
      catch
      {}

      if (strExtractionPath.Length == 0)
      {
        // ...use the temp directory on NT based systems, else the
        // common application data folder...
        bool bWin2000Plus = false;
        try
        {
          bWin2000Plus = System.Environment.OSVersion.Platform == System.PlatformID.Win32NT && System.Environment.OSVersion.Version.Major > 4;
          
          if (false == bWin2000Plus)
          {
            strExtractionPath = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData);
          }
          else
          {
            // ...never mind the IOException that could come from this.
            //    we will fall through this to the Windows directory on failure...
            strExtractionPath = System.IO.Path.GetTempPath();
          }
        }
        catch
        {
        }

        if (strExtractionPath.Length == 0)
        {
          StringBuilder staging = new StringBuilder((int)MAX_PATH_AND_FILENAME);
          GetWindowsDirectory(staging, MAX_PATH_AND_FILENAME);
          strExtractionPath = staging.ToString();
        }

        // Expand any 8.3 short names in the path to their long form.
        if (bWin2000Plus)
        {
          StringBuilder longStagingDir = new StringBuilder((int)MAX_PATH_AND_FILENAME);
          GetLongPathName(strExtractionPath, longStagingDir, MAX_PATH_AND_FILENAME);
          strExtractionPath = longStagingDir.ToString();
        }

        string containerDir = System.IO.Path.Combine(strExtractionPath, "Drarivan");
        if (!containerDir.EndsWith(strSeperator))
          containerDir = containerDir + strSeperator;

        string uniqueWorkerScope = strGUID;

        strExtractionPath = containerDir + uniqueWorkerScope;
      }

      if (IntPtr.Size == 8)
      {
        strExtractionPath = strExtractionPath + strSeperator + "x64";
      }

      m_strWorkerLibNameAndPath = strExtractionPath + strSeperator + strWorkerDllName;

      // Make an extra reference that cleanup will know to release - preventing external deletion of file.
      // This is how we maintain extracted file used in constant use from failure attempts of the below code.
      System.IO.FileStream fsCountReference = null;
      System.IO.FileStream fs = null;
      const Int32 cInterval = 100;

      for (UInt32 ctr = 100; ctr > 0; --ctr)
      {
        try
        {
          fsCountReference = File.Open(m_strWorkerLibNameAndPath, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.Read);
        }
        catch (System.IO.DirectoryNotFoundException)
        {
          try
          {
            System.IO.Directory.CreateDirectory(strExtractionPath);
            continue;
          }
          catch (System.IO.IOException)
          {
            // Directory.Create seems to throw an IOException when competing initializations
            // on the same directory occur.  If we detect that the directory now exists we
            // can just continue.  We throw the exception if the directory doesn't
            // exist afterall
            System.Threading.Thread.Sleep(cInterval);

            if (false == System.IO.Directory.Exists(strExtractionPath))
            {
              throw;
            }
            continue;
          }
        }
        catch (System.IO.FileNotFoundException)
        {
          try
          {
            // ...if we get here the directory structure exists but the file doesn't.
            fs = File.Open(m_strWorkerLibNameAndPath, System.IO.FileMode.CreateNew, System.IO.FileAccess.Write, System.IO.FileShare.None);

            // ...extract the resource to the file system...

            if (false == bDidSSMSignatureCompare)
            {
              // ...this is a plain old 32/64-bit DLL extract it as such...

              if (WorkerLoader.m_iReadWriteBufferSize > SSMOrResourceStream.Length)
              {
                // ...don't have read half the buffer if the entire file has already been read...
                WorkerLoader.m_iReadWriteBufferSize = (Int32)SSMOrResourceStream.Length;
              }

              byte[] buffer = new byte[WorkerLoader.m_iReadWriteBufferSize];
              for (;;)
              {
                Int32 cch = SSMOrResourceStream.Read(buffer, 0, WorkerLoader.m_iReadWriteBufferSize);
                if (cch == 0)
                {
                  break;
                }
                fs.Write(buffer, 0, cch);
              }
            }
            else
            {
              // ...extract the file as a .SSM...
              byte[] pSSMBuffer = new byte[Convert.ToInt32(SSMOrResourceStream.Length)];
              byte[] pOutputBuffer = new byte[Convert.ToInt32(SSMInfo.UPSize)];
              Int32 nbr = Convert.ToInt32(SSMOrResourceStream.Length);
              Int32 buffer_used = 0;
              while (nbr > 0)
              {
                Int32 len = SSMOrResourceStream.Read(pSSMBuffer, buffer_used, nbr);
                if (len == 0)
                {
                  break;
                }
                buffer_used += len;
                nbr -= len;
              }

              bStuffWorked = SSMUnpack(pSSMBuffer, pOutputBuffer);
              if (false == bStuffWorked)
              {
                throw new WorkerLoaderException("Error occurred decompressing resource: " + strResourceName);
              }

              fs.Write(pOutputBuffer, 0, Convert.ToInt32(SSMInfo.UPSize));
            }
          }
          catch (System.Exception ex)
          {
            if (fs != null)
            {
              fs.Close();
              fs = null;
              File.Delete(m_strWorkerLibNameAndPath);
            }
            if (!(ex is System.IO.IOException))
              throw;
            // The Open might have failed because of FileAccess.ReadWrite
            // when someone else happens to be opening the same file at the
            // same time.  Relax the fudge factor on startup to accomodate
            // any stragglers...
            System.Threading.Thread.Sleep(cInterval);
            continue;
          }
        }
        catch (System.IO.IOException )
        {
          System.Threading.Thread.Sleep(cInterval);
          continue;
        }

        // ...try to make the file available outside this process...
        if (fs != null)
        {
          fs.Close();
          fs = null;
        }
        m_hWorkerLib = LoadLibrary(m_strWorkerLibNameAndPath);

        // ...remove this count at end after LoadLibrary if success.
        if (fsCountReference != null)
          fsCountReference.Close();

        if (m_hWorkerLib != IntPtr.Zero)
          break;
      }

      if (m_hWorkerLib == IntPtr.Zero)
      {
        throw new WorkerLoaderException("Failed to load worker dll: " + m_strWorkerLibNameAndPath);
      }

      return;
    }

    private static byte[] SSMInverseFreq = {   0, 255, 139,   1,  69,   3, 128, 232,   2, 102,
      137,   8,  38,   4, 103,   5, 131, 119,  16,  80, 195, 205,  10, 118,  15, 203,   6,
      144,  12, 192,  11, 235, 133, 183, 233, 161,  85,  71, 199,  20, 117, 240, 116,  70,
        9,  32,  24, 136,   7,  76,  86, 236, 138, 141, 196, 193,  28,  94,  49, 224,  14,
      184, 248,  59,  64,  63, 254, 208, 194, 114, 125, 129,  68,  82, 106, 182,  36, 228,
       87, 216,  31,  13,  93,  30, 142,  95,  22, 252,  52, 229,  17, 160, 210,  48, 250,
       51,  18, 200, 140, 101, 148,  43, 198, 126,  83, 220,  50,  53,  26, 100,  21,  25,
      124,  56,  78, 244, 176,  81, 211, 115,  91, 163,  41,  40,  77,  61, 130,  88, 246,
      201, 202,  54,  44,  57, 120, 247, 226, 132, 209, 112,  90,  19, 104, 212, 251, 154,
      108, 243, 189,  33, 204, 180, 105,  62,  46,  96,  66,  60, 152, 110,  29,  84, 179,
      164, 219,  37, 178, 165, 111,  45, 225,  97,  73, 149,  92,  89, 109, 234, 242,  23,
      214, 188,  74, 168, 218, 239,  58,  55, 253,  34, 134,  42,  65,  99, 123, 156, 238,
      249,  72, 127, 146,  67, 227, 107, 122, 185, 186,  98, 230, 121,  79, 241, 217,  47,
      222, 167, 191,  75, 245, 206, 113, 215, 237, 150, 174, 172, 162, 157, 207, 197,  27,
      175, 170, 190, 177, 135, 181, 187, 223, 166, 153, 145,  39, 231, 221, 158,  35, 169,
      147, 173, 143, 213, 155, 159, 171, 151
      };

    private bool SSMUnpack(byte[] InBuffer, byte[] OutBuffer)
    {
      int iCurInByte = 0, iCurOutByte = 0;
      byte nInByte;
      byte bOutCnt;
      UInt32 w;
      UInt32 length;
      int offset;

      while (true)
      {
        nInByte = InBuffer[iCurInByte++];
        if (nInByte < 192)
        {
          // 0 <= nInByte < 192 : Read simple code
          OutBuffer[iCurOutByte++] = SSMInverseFreq[nInByte];
        }
        else if ((nInByte & 0xf0) == 0xf0)
        {
          // 240 <= nInByte < 256
          if (nInByte == (byte)255)
          {
            return (InBuffer[iCurInByte] == (byte)255 && (iCurInByte + 1 <= InBuffer.Length) && (OutBuffer.Length == iCurOutByte));
          }

          // Read literal group
          bOutCnt = (byte)(nInByte & 0x0f);   // The count of literals to read
          do
          {
            OutBuffer[iCurOutByte++] = InBuffer[iCurInByte++];
          }
          while (bOutCnt-- != 0);
        }
        else
        {
          // The code is an LZ77 one
          w = (UInt32)((nInByte << 8) | InBuffer[iCurInByte++]);
          if ((w & 8192) == 0)
          {
            length = ((w >> 10) & 7) + 3;
            offset = (int)(w & 1023);
          }
          else
          {
            length = ((w >> 6) & 63) + 4;
            offset = (int)(((w & 63) << 8) | (InBuffer[iCurInByte++]));
          }

          int src = iCurOutByte - (offset + 1);
          while (length-- != 0)
          {
            OutBuffer[iCurOutByte++] = OutBuffer[src++];
          }
        }
      }
    }
  }
} // namespace Drarivan.Loader.Net
