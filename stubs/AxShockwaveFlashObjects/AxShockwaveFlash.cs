// Stand-in for the Shockwave Flash ActiveX control (AxShockwaveFlashObjects.AxShockwaveFlash),
// a renderer that can't be had here. It draws nothing: it reads the frame count and rate from
// the SWF header (FWS plain, CWS zlib), moves frames with GotoFrame/Play/StopPlay, keeps the
// properties the programs set, and RaiseFSCommand is the movie's own fscommand call.
using System;
using System.ComponentModel;
using System.IO;
using System.IO.Compression;
using System.Windows.Forms;

namespace AxShockwaveFlashObjects
{
    public class _IShockwaveFlashEvents_FSCommandEvent
    {
        public string command;
        public string args;

        public _IShockwaveFlashEvents_FSCommandEvent(string command, string args)
        {
            this.command = command;
            this.args = args;
        }
    }

    public delegate void _IShockwaveFlashEvents_FSCommandEventHandler(object sender, _IShockwaveFlashEvents_FSCommandEvent e);

    public class AxShockwaveFlash : Control, ISupportInitialize
    {
        private string movie = "";
        private int totalFrames;
        private int frame;
        private readonly Timer clock = new Timer();

        public event _IShockwaveFlashEvents_FSCommandEventHandler FSCommand;

        public AxShockwaveFlash()
        {
            SetStyle(ControlStyles.Selectable, true);
            clock.Tick += (s, e) => { frame = totalFrames == 0 ? 0 : (frame + 1) % totalFrames; };
        }

        public AxHost.State OcxState { get; set; }
        private static readonly string[] scales = { "ShowAll", "NoBorder", "ExactFit", "NoScale" };

        /// <summary>ScaleMode and CtlScale are one setting, as in the control: 0 ShowAll, 1 NoBorder, 2 ExactFit, 3 NoScale.</summary>
        public int ScaleMode
        {
            get { return Math.Max(0, Array.IndexOf(scales, CtlScale)); }
            set { if (value >= 0 && value < scales.Length) CtlScale = scales[value]; }
        }
        public int AlignMode { get; set; }
        public string CtlScale { get; set; } = "ShowAll";
        public string Quality2 { get; set; } = "High";
        public bool Menu { get; set; } = true;
        public string BGColor { get; set; } = "";
        public int BackgroundColor { get; set; } = -1;
        public string AllowFullScreen { get; set; } = "false";
        public bool Playing { get { return clock.Enabled; } }

        /// <summary>Loading a movie reads its header and starts playing from the first frame, as the control does.</summary>
        public string Movie
        {
            get { return movie; }
            set
            {
                movie = value ?? "";
                frame = 0;
                clock.Enabled = false;
                double rate;
                totalFrames = ReadHeader(movie, out rate);
                if (totalFrames > 0)
                {
                    clock.Interval = Math.Max(1, (int)(1000 / Math.Max(rate, 1)));
                    clock.Enabled = true;
                }
            }
        }

        public int TotalFrames { get { return totalFrames; } }

        public int CurrentFrame() { return frame; }

        public void GotoFrame(int frameNum)
        {
            frame = Math.Max(0, Math.Min(frameNum, Math.Max(totalFrames - 1, 0)));
            clock.Enabled = false;
        }

        public void Play() { if (totalFrames > 0) clock.Enabled = true; }

        public void StopPlay() { clock.Enabled = false; }

        /// <summary>The movie's side of fscommand(command, args).</summary>
        public void RaiseFSCommand(string command, string args)
        {
            FSCommand?.Invoke(this, new _IShockwaveFlashEvents_FSCommandEvent(command, args));
        }

        public void BeginInit() { }
        public void EndInit() { }

        /// <summary>Frame count of a SWF file (0 when it is no readable SWF); the path may carry a "?query".</summary>
        private static int ReadHeader(string path, out double rate)
        {
            rate = 12;
            try
            {
                int q = path.IndexOf('?');
                if (q >= 0) path = path.Substring(0, q);
                if (!File.Exists(path)) return 0;
                using (var file = File.OpenRead(path))
                {
                    var head = new byte[8];
                    if (file.Read(head, 0, 8) < 8 || head[1] != 'W' || head[2] != 'S') return 0;
                    Stream body = file;
                    if (head[0] == 'C')
                    {
                        file.ReadByte(); file.ReadByte(); // zlib header
                        body = new DeflateStream(file, CompressionMode.Decompress);
                    }
                    else if (head[0] != 'F') return 0;
                    var data = new byte[32];
                    int got = 0, n;
                    while (got < data.Length && (n = body.Read(data, got, data.Length - got)) > 0) got += n;
                    int bits = data[0] >> 3;
                    int at = (5 + 4 * bits + 7) / 8;
                    if (at + 4 > got) return 0;
                    rate = data[at + 1] + data[at] / 256.0;
                    return data[at + 2] | (data[at + 3] << 8);
                }
            }
            catch (Exception)
            {
                return 0;
            }
        }
    }
}
