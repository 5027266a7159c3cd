// Stand-in for the court audio player's COM object (DCPlayerLib.DCPlayerCore), a device that is not
// to be had here: CreateObject finds this class by its ProgId. It opens a recording file and keeps
// the play position by the clock for the file's length; it sends no sound to a speaker. Like the one
// player program that the COM object drives, every instance shares one player.
using System;
using System.IO;
using System.Runtime.InteropServices;

namespace DCPlayerLib
{
    [ComVisible(true), ProgId("DCPlayerLib.DCPlayerCore")]
    public class DCPlayerCore
    {
        private static TimeSpan _length, _position;
        private static DateTime _started;
        private static bool _running;
        private static string _error = "";

        public string ErrorInfo { get { return _error; } private set { _error = value; } }

        public bool Playing => _running && _position + (DateTime.Now - _started) < _length;

        /// <summary>Opens a recording; a WAV file's length comes from its header, another file plays one second.</summary>
        public void OpenFile(string fileName)
        {
            if (!File.Exists(fileName)) { ErrorInfo = "File not found: " + fileName; throw new FileNotFoundException(ErrorInfo, fileName); }
            var head = new byte[44];
            using (var f = File.OpenRead(fileName)) f.Read(head, 0, head.Length);
            int byteRate = BitConverter.ToInt32(head, 28);
            _length = BitConverter.ToInt32(head, 8) == 0x45564157 && byteRate > 0
                ? TimeSpan.FromSeconds((double)BitConverter.ToInt32(head, 40) / byteRate) : TimeSpan.FromSeconds(1);
            _position = TimeSpan.Zero;
            _running = false;
            ErrorInfo = "";
        }

        /// <summary>Plays from the start, or from where StopPlay left off.</summary>
        public void StartPlay(bool fromStart)
        {
            if (fromStart) _position = TimeSpan.Zero;
            _started = DateTime.Now;
            _running = true;
        }

        public void StopPlay()
        {
            if (_running) _position += DateTime.Now - _started;
            _running = false;
        }

        public void CloseFile(bool save)
        {
            StopPlay();
            _length = _position = TimeSpan.Zero;
        }
    }
}
