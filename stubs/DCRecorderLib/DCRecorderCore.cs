// Stand-in for the court audio recorder's COM object (DCRecorderLib.DCRecorderCore), a device that
// is not to be had here: CreateObject finds this class by its ProgId. A recording takes no sound;
// StopRecord writes a silent 8 kHz mono WAV file as long as the recording ran. Like the one recorder
// program that the COM object drives, every instance shares one recording.
using System;
using System.IO;
using System.Runtime.InteropServices;

namespace DCRecorderLib
{
    [ComVisible(true), ProgId("DCRecorderLib.DCRecorderCore")]
    public class DCRecorderCore
    {
        private static DateTime _started;
        private static string _name = "", _error = "";
        private static bool _recording;

        public string NameRecFile { get { return _name; } private set { _name = value; } }
        public bool Recording { get { return _recording; } private set { _recording = value; } }
        public string ErrorInfo { get { return _error; } private set { _error = value; } }

        /// <summary>Names a new recording file in the temp folder, or the given one.</summary>
        public void CreateRecFile(object fileName)
        {
            NameRecFile = fileName as string ?? Path.Combine(Path.GetTempPath(), "Recording_" + DateTime.Now.ToString("yyyyMMdd_HHmmss") + ".wav");
            ErrorInfo = "";
        }

        public void StartRecord()
        {
            if (NameRecFile.Length == 0) { ErrorInfo = "No recording file."; throw new InvalidOperationException(ErrorInfo); }
            _started = DateTime.Now;
            Recording = true;
        }

        public void StopRecord()
        {
            if (!Recording) return;
            Recording = false;
            int samples = (int)Math.Min(8000 * (DateTime.Now - _started).TotalSeconds, int.MaxValue - 64);
            using (var w = new BinaryWriter(File.Create(NameRecFile)))
            {
                w.Write(0x46464952); w.Write(36 + samples); w.Write(0x45564157);            // "RIFF" size "WAVE"
                w.Write(0x20746d66); w.Write(16); w.Write((short)1); w.Write((short)1);      // "fmt " PCM mono
                w.Write(8000); w.Write(8000); w.Write((short)1); w.Write((short)8);          // 8 kHz, 8 bit
                w.Write(0x61746164); w.Write(samples);                                       // "data"
                for (int i = 0; i < samples; i++) w.Write((byte)128);
            }
        }

        /// <summary>Closes the recording; with delete True the file is removed.</summary>
        public void CloseRecFile(bool delete)
        {
            if (Recording) StopRecord();
            if (delete && File.Exists(NameRecFile)) File.Delete(NameRecFile);
            NameRecFile = "";
        }
    }
}
