/*
 * Runs a gallery window that lists item folders found beside the program, plays the chosen file in
 * an embedded movie control, and copies selected items out to another folder. At load, each
 * subfolder holding a file whose path contains the marker becomes a list row, and that row's Tag
 * is the file's full path. Selection changes drive loading: video files play through the helper
 * movie and PCH.PXD, and other files are assigned to the control directly, with LoadedPath
 * preventing a reload of the same item. Movie commands, F1 and Escape switch full screen and
 * record the state in SCH2.PXD. A movie command also advances the selection, guarded by
 * AdvancePending, which Timer4 clears about 50 ms after a selection change.
 */
namespace WindowsApplication1
{
    using Microsoft.VisualBasic;
    using Microsoft.VisualBasic.CompilerServices;
    using Microsoft.VisualBasic.FileIO;
    using System;
    using System.Collections;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.Diagnostics;
    using System.Drawing;
    using System.Runtime.CompilerServices;
    using System.Windows.Forms;

    [DesignerGenerated]
    public class Form1 : Form
    {
        /// <summary>
        /// Owns both timers, because they are constructed with it, so Dispose releases them through
        /// this container.
        /// </summary>
        private IContainer components;
        /// <summary>
        /// Each backing field is read and written through the property of the same name, and those
        /// setters move the event handlers from the old instance to the new one.
        /// </summary>
        [AccessedThroughProperty("AxShockwaveFlash1")]
        private AxShockwaveFlashObjects.AxShockwaveFlash _AxShockwaveFlash1;
        [AccessedThroughProperty("Timer1")]
        private System.Windows.Forms.Timer _Timer1;
        [AccessedThroughProperty("RightP")]
        private Panel _RightP;
        [AccessedThroughProperty("Label1")]
        private Label _Label1;
        [AccessedThroughProperty("Panel7")]
        private Panel _Panel7;
        [AccessedThroughProperty("Panel1")]
        private Panel _Panel1;
        [AccessedThroughProperty("ListView1")]
        private ListView _ListView1;
        [AccessedThroughProperty("ColumnHeader1")]
        private ColumnHeader _ColumnHeader1;
        [AccessedThroughProperty("ColumnHeader2")]
        private ColumnHeader _ColumnHeader2;
        [AccessedThroughProperty("Button4")]
        private Button _Button4;
        [AccessedThroughProperty("Timer4")]
        private System.Windows.Forms.Timer _Timer4;
        /// <summary>
        /// ProgramFolder is the program folder. The gallery subfolders, the helper movie and the .PXD state
        /// files are all resolved against it.
        /// </summary>
        public string ProgramFolder;
        /// <summary>
        /// Holds the Tag of the first item after load; Form1_Load uses it to choose between the
        /// video path and the direct path, while the selection handler works from the list item
        /// itself.
        /// </summary>
        public string OPath;
        /// <summary>
        /// True while the current item plays through the helper movie; AxShockwaveFlash1_GotFocus
        /// reads it to decide where keyboard focus goes.
        /// </summary>
        private bool IsFLV;
        /// <summary>
        /// An off-screen list box, not added to any control collection, that Form1_Load uses as a
        /// buffer of sorted folder paths before building list rows.
        /// </summary>
        private ListBox Dlist;
        /// <summary>
        /// A ChosenAlign of -1 and a ChosenScale of "-1" mean "leave the default". Only other values are pushed to
        /// AlignMode and CtlScale when a movie is loaded.
        /// </summary>
        public int ChosenAlign;
        public string ChosenScale;
        /// <summary>
        /// Enables the advance command sent by the movie; it starts true.
        /// </summary>
        public bool PlayAsSequence;
        /// <summary>
        /// 0 for the framed window and 1 for borderless maximized; the movie's full-screen command
        /// toggles on this value, while F1 and Escape test the border style instead.
        /// </summary>
        private int FullScreen;
        /// <summary>
        /// The Tag of the item last handed to the control; it starts empty, and since every Tag is
        /// a non-empty path, the first selection always loads.
        /// </summary>
        private string LoadedPath;
        /// <summary>
        /// The list index last played, or -1 before anything has been played; the mouse-up handler
        /// restores this selection.
        /// </summary>
        private int PlayedIndex;
        /// <summary>
        /// Set to 1 when an advance command is accepted and back to 0 on the next Timer4 tick, so
        /// repeats of that command arriving in between are dropped.
        /// </summary>
        private int AdvancePending;
        /// <summary>
        /// Weak references to each Form1 created, so the list itself keeps no instance alive;
        /// __ENCAddToList trims dead entries.
        /// </summary>
        private static List<WeakReference> __ENCList = new List<WeakReference>();

        /// <summary>
        /// Fields get their starting values before InitializeComponent runs, so ProgramFolder and
        /// the -1 sentinels are in place before the designer code assigns controls and attaches
        /// their handlers.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.NoOptimization)]
        public Form1()
        {
            // KeyPreview stays at its default, so this handler sees only keys pressed while the
            // form itself has focus; the list and the movie control repeat the F2 and F12 checks
            // in their own handlers.
            base.KeyDown += new KeyEventHandler(this.Form1_KeyDown);
            base.Load += new EventHandler(this.Form1_Load);
            __ENCAddToList(this);
            this.ProgramFolder = WindowsApplication1.My.MyProject.Application.Info.DirectoryPath;
            this.OPath = "";
            this.IsFLV = false;
            this.Dlist = new ListBox();
            this.ChosenAlign = -1;
            this.ChosenScale = "-1";
            this.PlayAsSequence = true;
            this.FullScreen = 0;
            this.LoadedPath = "";
            this.PlayedIndex = -1;
            this.AdvancePending = 0;
            this.InitializeComponent();
        }

        /// <summary>
        /// Adds a weak reference, first compacting the list whenever it is full, so dead entries
        /// are dropped instead of making the list grow.
        /// </summary>
        [DebuggerNonUserCode]
        private static void __ENCAddToList(object value)
        {
            lock (__ENCList)
            {
                // A sweep runs only when Count has reached Capacity, which is the point where Add
                // would otherwise reallocate.
                if (__ENCList.Capacity == __ENCList.Count)
                {
                    // Example: with Capacity 4 and the entries dead, alive, dead, alive, the loop
                    // copies index 1 to 0 and index 3 to 1, kept ends at 2, two slots are removed
                    // and Capacity drops to 2 before the new entry is added.
                    int kept = 0;
                    int last = __ENCList.Count - 1;
                    int index = 0;
                    while (index <= last)
                    {
                        WeakReference reference = __ENCList[index];
                        if (reference.IsAlive)
                        {
                            if (index != kept)
                            {
                                __ENCList[kept] = __ENCList[index];
                            }
                            kept++;
                        }
                        index++;
                    }
                    __ENCList.RemoveRange(kept, __ENCList.Count - kept);
                    __ENCList.Capacity = __ENCList.Count;
                }
                // GetObjectValue matters only for boxed value types; for a form it passes the
                // reference through unchanged.
                __ENCList.Add(new WeakReference(RuntimeHelpers.GetObjectValue(value)));
            }
        }

        /// <summary>
        /// Disposing components stops and releases both timers, and the finally makes sure the base
        /// Form disposal, which tears down the child controls including the movie control, runs
        /// even if that step throws.
        /// </summary>
        [DebuggerNonUserCode]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && (this.components != null))
                {
                    this.components.Dispose();
                }
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        /// <summary>
        /// Creates and lays out every control. With a client size of 624 by 442 and RightP docked
        /// right at 193 wide, the movie control fills the remaining 431 by 442. Assigning each
        /// control to its property is what attaches its event handlers.
        /// </summary>
        [DebuggerStepThrough]
        private void InitializeComponent()
        {
            this.components = new Container();
            ComponentResourceManager resources = new ComponentResourceManager(typeof(Form1));
            this.AxShockwaveFlash1 = new AxShockwaveFlashObjects.AxShockwaveFlash();
            this.Timer1 = new System.Windows.Forms.Timer(this.components);
            this.RightP = new Panel();
            this.Label1 = new Label();
            this.Panel7 = new Panel();
            this.Panel1 = new Panel();
            this.ListView1 = new ListView();
            this.ColumnHeader1 = new ColumnHeader();
            this.ColumnHeader2 = new ColumnHeader();
            this.Button4 = new Button();
            this.Timer4 = new System.Windows.Forms.Timer(this.components);
            ((ISupportInitialize)this.AxShockwaveFlash1).BeginInit();
            this.RightP.SuspendLayout();
            this.SuspendLayout();
            this.AxShockwaveFlash1.Dock = DockStyle.Fill;
            this.AxShockwaveFlash1.Enabled = true;
            this.AxShockwaveFlash1.Location = new Point(0, 0);
            this.AxShockwaveFlash1.Name = "AxShockwaveFlash1";
            this.AxShockwaveFlash1.OcxState = (AxHost.State)resources.GetObject("AxShockwaveFlash1.OcxState");
            this.AxShockwaveFlash1.Size = new Size(0x1af, 0x1ba);
            this.AxShockwaveFlash1.TabIndex = 0;
            this.Timer1.Interval = 50;
            this.RightP.Controls.Add(this.Label1);
            this.RightP.Controls.Add(this.Panel7);
            this.RightP.Controls.Add(this.Panel1);
            this.RightP.Controls.Add(this.ListView1);
            this.RightP.Controls.Add(this.Button4);
            this.RightP.Dock = DockStyle.Right;
            this.RightP.Location = new Point(0x1af, 0);
            this.RightP.Name = "RightP";
            this.RightP.Size = new Size(0xc1, 0x1ba);
            this.RightP.TabIndex = 6;
            this.Label1.AutoSize = true;
            this.Label1.Font = new Font("Microsoft Sans Serif", 12f, FontStyle.Regular, GraphicsUnit.Point, 0);
            this.Label1.Location = new Point(11, 5);
            this.Label1.Name = "Label1";
            this.Label1.Size = new Size(0x41, 20);
            this.Label1.TabIndex = 0x10;
            this.Label1.Text = "Playlist :";
            this.Panel7.BackColor = SystemColors.AppWorkspace;
            this.Panel7.Dock = DockStyle.Left;
            this.Panel7.Location = new Point(5, 0);
            this.Panel7.Name = "Panel7";
            this.Panel7.Size = new Size(1, 0x1ba);
            this.Panel7.TabIndex = 7;
            this.Panel1.Cursor = Cursors.PanEast;
            this.Panel1.Dock = DockStyle.Left;
            this.Panel1.Location = new Point(0, 0);
            this.Panel1.Name = "Panel1";
            this.Panel1.Size = new Size(5, 0x1ba);
            this.Panel1.TabIndex = 9;
            this.ListView1.Activation = ItemActivation.OneClick;
            this.ListView1.AllowDrop = true;
            this.ListView1.Anchor = (AnchorStyles.Bottom | AnchorStyles.Left) | (AnchorStyles.Top | AnchorStyles.Right);
            this.ListView1.Columns.AddRange(new ColumnHeader[] { this.ColumnHeader1, this.ColumnHeader2 });
            this.ListView1.FullRowSelect = true;
            this.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable;
            this.ListView1.HideSelection = false;
            this.ListView1.Location = new Point(10, 28);
            this.ListView1.Name = "ListView1";
            this.ListView1.Size = new Size(0xb4, 0x177);
            this.ListView1.TabIndex = 12;
            this.ListView1.UseCompatibleStateImageBehavior = false;
            this.ListView1.View = View.Details;
            this.ColumnHeader1.Text = "Name";
            this.ColumnHeader1.Width = 0x88;
            this.ColumnHeader2.Text = "Type";
            this.ColumnHeader2.Width = 0x26;
            this.Button4.Anchor = AnchorStyles.Bottom;
            this.Button4.FlatStyle = FlatStyle.System;
            this.Button4.ImeMode = ImeMode.NoControl;
            this.Button4.Location = new Point(10, 0x199);
            this.Button4.Name = "Button4";
            this.Button4.Size = new Size(180, 30);
            this.Button4.TabIndex = 13;
            this.Button4.Text = "Extract...";
            this.Button4.UseVisualStyleBackColor = true;
            this.Timer4.Interval = 50;
            this.AutoScaleDimensions = new SizeF(6f, 13f);
            this.AutoScaleMode = AutoScaleMode.Font;
            this.ClientSize = new Size(0x270, 0x1ba);
            this.Controls.Add(this.AxShockwaveFlash1);
            this.Controls.Add(this.RightP);
            this.Icon = (System.Drawing.Icon)resources.GetObject("$this.Icon");
            this.Name = "Form1";
            this.StartPosition = FormStartPosition.CenterScreen;
            this.Text = "Form1";
            ((ISupportInitialize)this.AxShockwaveFlash1).EndInit();
            this.RightP.ResumeLayout(false);
            this.RightP.PerformLayout();
            this.ResumeLayout(false);
        }

        /// <summary>
        /// Each set detaches FSCommand, GotFocus, Enter and PreviewKeyDown from the old control and
        /// attaches them to the new one. Removal works with newly built delegates because delegates
        /// with the same target and method compare equal.
        /// </summary>
        internal virtual AxShockwaveFlashObjects.AxShockwaveFlash AxShockwaveFlash1
        {
            [DebuggerNonUserCode]
            get
            {
                return this._AxShockwaveFlash1;
            }
            // Synchronized locks the form instance, so setters called from two threads cannot
            // interleave their detach and attach steps.
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                AxShockwaveFlashObjects._IShockwaveFlashEvents_FSCommandEventHandler handler = new AxShockwaveFlashObjects._IShockwaveFlashEvents_FSCommandEventHandler(this.AxShockwaveFlash1_FSCommand);
                EventHandler handler2 = new EventHandler(this.AxShockwaveFlash1_GotFocus);
                EventHandler handler3 = new EventHandler(this.AxShockwaveFlash1_Enter);
                PreviewKeyDownEventHandler handler4 = new PreviewKeyDownEventHandler(this.AxShockwaveFlash1_PreviewKeyDown);
                if (this._AxShockwaveFlash1 != null)
                {
                    this._AxShockwaveFlash1.FSCommand -= handler;
                    ((Control)this._AxShockwaveFlash1).GotFocus -= handler2;
                    ((Control)this._AxShockwaveFlash1).Enter -= handler3;
                    ((Control)this._AxShockwaveFlash1).PreviewKeyDown -= handler4;
                }
                this._AxShockwaveFlash1 = value;
                if (this._AxShockwaveFlash1 != null)
                {
                    this._AxShockwaveFlash1.FSCommand += handler;
                    ((Control)this._AxShockwaveFlash1).GotFocus += handler2;
                    ((Control)this._AxShockwaveFlash1).Enter += handler3;
                    ((Control)this._AxShockwaveFlash1).PreviewKeyDown += handler4;
                }
            }
        }

        /// <summary>
        /// Timer1 works as a one-shot: its Tick handler disables it, and each exit from full screen
        /// enables it again.
        /// </summary>
        internal virtual System.Windows.Forms.Timer Timer1
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Timer1;
            }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = new EventHandler(this.Timer1_Tick);
                if (this._Timer1 != null)
                {
                    this._Timer1.Tick -= handler;
                }
                this._Timer1 = value;
                if (this._Timer1 != null)
                {
                    this._Timer1.Tick += handler;
                }
            }
        }

        internal virtual Panel RightP
        {
            [DebuggerNonUserCode]
            get
            {
                return this._RightP;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                this._RightP = value;
            }
        }

        internal virtual Label Label1
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Label1;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                this._Label1 = value;
            }
        }

        internal virtual Panel Panel7
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Panel7;
            }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                this._Panel7 = value;
            }
        }

        /// <summary>
        /// Panel1 is the 5-pixel grip at RightP's left edge; its Click handler collapses or expands
        /// RightP.
        /// </summary>
        internal virtual Panel Panel1
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Panel1;
            }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = new EventHandler(this.Panel1_Click);
                if (this._Panel1 != null)
                {
                    this._Panel1.Click -= handler;
                }
                this._Panel1 = value;
                if (this._Panel1 != null)
                {
                    this._Panel1.Click += handler;
                }
            }
        }

        /// <summary>
        /// All five list handlers are detached from the old list before they are attached to the
        /// new one, so replacing the list does not leave handlers running on both.
        /// </summary>
        internal virtual ListView ListView1
        {
            [DebuggerNonUserCode]
            get
            {
                return this._ListView1;
            }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                MouseEventHandler handler = new MouseEventHandler(this.ListView1_MouseUp);
                MouseEventHandler handler2 = new MouseEventHandler(this.ListView1_MouseDown);
                KeyEventHandler handler3 = new KeyEventHandler(this.ListView1_KeyDown);
                EventHandler handler4 = new EventHandler(this.ListView1_SelectedIndexChanged);
                PreviewKeyDownEventHandler handler5 = new PreviewKeyDownEventHandler(this.ListView1_PreviewKeyDown);
                if (this._ListView1 != null)
                {
                    this._ListView1.MouseUp -= handler;
                    this._ListView1.MouseDown -= handler2;
                    this._ListView1.KeyDown -= handler3;
                    this._ListView1.SelectedIndexChanged -= handler4;
                    this._ListView1.PreviewKeyDown -= handler5;
                }
                this._ListView1 = value;
                if (this._ListView1 != null)
                {
                    this._ListView1.MouseUp += handler;
                    this._ListView1.MouseDown += handler2;
                    this._ListView1.KeyDown += handler3;
                    this._ListView1.SelectedIndexChanged += handler4;
                    this._ListView1.PreviewKeyDown += handler5;
                }
            }
        }

        internal virtual ColumnHeader ColumnHeader1
        {
            [DebuggerNonUserCode]
            get
            {
                return this._ColumnHeader1;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                this._ColumnHeader1 = value;
            }
        }

        internal virtual ColumnHeader ColumnHeader2
        {
            [DebuggerNonUserCode]
            get
            {
                return this._ColumnHeader2;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                this._ColumnHeader2 = value;
            }
        }

        /// <summary>
        /// Click routes to the parameterless Button4_Click, which F3 also calls.
        /// </summary>
        internal virtual Button Button4
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Button4;
            }
            [MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode]
            set
            {
                EventHandler handler = new EventHandler(this.Button4_Click);
                if (this._Button4 != null)
                {
                    this._Button4.Click -= handler;
                }
                this._Button4 = value;
                if (this._Button4 != null)
                {
                    this._Button4.Click += handler;
                }
            }
        }

        /// <summary>
        /// Timer4's Tick disables the timer and clears AdvancePending, so each enable opens one
        /// pause of about 50 ms.
        /// </summary>
        internal virtual System.Windows.Forms.Timer Timer4
        {
            [DebuggerNonUserCode]
            get
            {
                return this._Timer4;
            }
            [DebuggerNonUserCode, MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                EventHandler handler = new EventHandler(this.Timer4_Tick);
                if (this._Timer4 != null)
                {
                    this._Timer4.Tick -= handler;
                }
                this._Timer4 = value;
                if (this._Timer4 != null)
                {
                    this._Timer4.Tick += handler;
                }
            }
        }

        /// <summary>
        /// F2 and F12 open the two about boxes; closing first means each press shows the box afresh
        /// even if it was already open.
        /// </summary>
        private void Form1_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.F2)
            {
                WindowsApplication1.My.MyProject.Forms.AboutBox1.Close();
                WindowsApplication1.My.MyProject.Forms.AboutBox1.Show();
            }
            if (e.KeyCode == Keys.F12)
            {
                WindowsApplication1.My.MyProject.Forms.AboutBox2.Close();
                WindowsApplication1.My.MyProject.Forms.AboutBox2.Show();
            }
        }

        /// <summary>
        /// Fills the list from the program folder's subfolders and loads the first item. Dlist is
        /// filled first, so the second loop walks the folders in sorted order.
        /// </summary>
        private void Form1_Load(object sender, EventArgs e)
        {
            IEnumerator enumerator = null;
            // The six-character prefix of each folder name is the item's place; Mono does not
            // return the names sorted, as Windows does.
            string[] directories = System.IO.Directory.GetDirectories(this.ProgramFolder);
            Array.Sort(directories, StringComparer.OrdinalIgnoreCase);
            foreach (string directory in directories)
            {
                this.Dlist.Items.Add(directory);
            }
            try
            {
                enumerator = this.Dlist.Items.GetEnumerator();
                while (enumerator.MoveNext())
                {
                    object folder = RuntimeHelpers.GetObjectValue(enumerator.Current);
                    string mainFile = "";
                    // If several files contain the marker, the last one listed wins. If none does,
                    // the folder is not an item and is skipped.
                    foreach (string file in System.IO.Directory.GetFiles(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(folder)))
                    {
                        // Contains tests the full path, so the marker may appear anywhere in it,
                        // not only in the file name.
                        if (file.Contains("o+0-z,vaq60mbb1_+"))
                        {
                            mainFile = file;
                        }
                    }
                    if (mainFile == "") continue;
                    string name = WindowsApplication1.My.MyProject.Computer.FileSystem.GetDirectoryInfo(Microsoft.VisualBasic.FileIO.FileSystem.GetParentPath(mainFile)).Name;
                    // Example: a folder named 000001Intro is listed as Intro. Folder names need at
                    // least six characters, or Substring throws.
                    name = name.Substring(6, name.Length - 6);
                    ListViewItem item = new ListViewItem();
                    item.Text = name;
                    // The Type column shows the lowercased extension including its dot, for
                    // example .flv.
                    item.SubItems.Add(Microsoft.VisualBasic.FileIO.FileSystem.GetFileInfo(mainFile).Extension.ToLower());
                    // Tag keeps the full path; selection, the missing-file check and extraction
                    // all read it.
                    item.Tag = mainFile;
                    this.ListView1.Items.Add(item);
                }
            }
            finally
            {
                if (enumerator is System.IDisposable)
                {
                    (enumerator as System.IDisposable).Dispose();
                }
            }
            // Selecting index 0 and reading SelectedItems[0] below both require at least one
            // listed item.
            this.ListView1.SelectedIndices.Add(0);
            this.ListView1.Focus();
            this.OPath = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(this.ListView1.SelectedItems[0].Tag);
            // The title is the executable's file name without its last four characters, so
            // Viewer.exe gives Viewer.
            this.Text = Microsoft.VisualBasic.FileIO.FileSystem.GetName(Application.ExecutablePath).Substring(0, Microsoft.VisualBasic.FileIO.FileSystem.GetName(Application.ExecutablePath).Length - 4);
            // FLV and F4V files are not loaded directly. They play through the helper movie
            // ef3c.swf, and the path of the video is written to PCH.PXD. The comparison ignores
            // case, so ".FLV" takes this path too.
            if ((Operators.CompareString(Microsoft.VisualBasic.FileIO.FileSystem.GetFileInfo(this.OPath).Extension, ".flv", true) == 0) | (Operators.CompareString(Microsoft.VisualBasic.FileIO.FileSystem.GetFileInfo(this.OPath).Extension, ".f4v", true) == 0))
            {
                this.AxShockwaveFlash1.AllowFullScreen = "true";
                this.IsFLV = true;
                // The helper movie is reassigned only when the control is not already showing it,
                // so moving between two videos keeps it loaded and only PCH.PXD changes.
                if (Operators.CompareString(this.AxShockwaveFlash1.Movie, this.ProgramFolder + @"\ef3c.swf", false) != 0)
                {
                    this.AxShockwaveFlash1.Movie = "A";
                    this.AxShockwaveFlash1.BackgroundColor = 0;
                    this.AxShockwaveFlash1.Movie = this.ProgramFolder + @"\ef3c.swf";
                }
                // The control's context menu is turned off for videos and turned on for other
                // files.
                if (this.AxShockwaveFlash1.Menu)
                {
                    this.AxShockwaveFlash1.Menu = false;
                }
                Microsoft.VisualBasic.FileIO.FileSystem.WriteAllText(this.ProgramFolder + @"\PCH.PXD", Microsoft.VisualBasic.CompilerServices.Conversions.ToString(this.ListView1.SelectedItems[0].Tag), false);
            }
            else
            {
                this.AxShockwaveFlash1.Movie = "X";
                this.IsFLV = false;
                this.AxShockwaveFlash1.Menu = true;
                this.AxShockwaveFlash1.AllowFullScreen = "false";
                // ScaleMode and AlignMode are reset to 0; unlike the selection handler, this path
                // does not apply ChosenAlign or ChosenScale.
                this.AxShockwaveFlash1.ScaleMode = 0;
                this.AxShockwaveFlash1.AlignMode = 0;
                this.AxShockwaveFlash1.Movie = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(this.ListView1.SelectedItems[0].Tag);
                // If Play fails, the failure is ignored and the movie stays as loaded.
                try
                {
                    this.AxShockwaveFlash1.Play();
                }
                catch (Exception exception1)
                {
                    ProjectData.SetProjectError(exception1);
                    ProjectData.ClearProjectError();
                }
            }
        }

        /// <summary>
        /// Handles commands the movie sends to the host. Both comparisons are exact and
        /// case-sensitive, so the full-screen command never also matches the advance command, even
        /// though one string begins with the other.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.NoOptimization)]
        private void AxShockwaveFlash1_FSCommand(object sender, AxShockwaveFlashObjects._IShockwaveFlashEvents_FSCommandEvent e)
        {
            if (Operators.CompareString(e.command, "lo20sk49", false) == 0)
            {
                if (Operators.CompareString(e.args, "fullScreen", false) == 0)
                {
                    // This branch toggles on FullScreen, so the command arriving after F1, which
                    // sets FullScreen to 1, leaves full screen.
                    if (this.FullScreen == 0)
                    {
                        // SCH2.PXD is overwritten with "1" when full screen begins and with "0"
                        // when it ends.
                        Microsoft.VisualBasic.FileIO.FileSystem.WriteAllText(WindowsApplication1.My.MyProject.Application.Info.DirectoryPath + @"\SCH2.PXD", "1", false);
                        this.FullScreen = 1;
                        base.Focus();
                        base.FormBorderStyle = FormBorderStyle.None;
                        // Going through Normal before Maximized applies the maximized size under
                        // the new borderless style even when the window was already maximized.
                        base.WindowState = FormWindowState.Normal;
                        base.WindowState = FormWindowState.Maximized;
                        this.RightP.Visible = false;
                    }
                    else if (this.FullScreen == 1)
                    {
                        Microsoft.VisualBasic.FileIO.FileSystem.WriteAllText(WindowsApplication1.My.MyProject.Application.Info.DirectoryPath + @"\SCH2.PXD", "0", false);
                        this.FullScreen = 0;
                        base.Focus();
                        base.FormBorderStyle = FormBorderStyle.Sizable;
                        base.WindowState = FormWindowState.Normal;
                        this.RightP.Visible = true;
                        // Timer1 nudges the window size shortly afterwards, so the layout settles
                        // with RightP visible again.
                        this.Timer1.Enabled = true;
                        this.AxShockwaveFlash1.Focus();
                    }
                }
            }
            // This movie command advances to the next item and wraps to the first one. For
            // example, with 5 items, index 4 gives next = 5, which is not less than 5, so index 0
            // is selected. It runs only when PlayAsSequence is set and no advance is already pending.
            if (Operators.CompareString(e.command, "lo20sk493", false) == 0)
            {
                if (this.PlayAsSequence && (this.AdvancePending == 0))
                {
                    this.AdvancePending = 1;
                    try
                    {
                        // With nothing selected, SelectedItems[0] throws; the catch swallows it,
                        // and AdvancePending stays 1 until a later selection change starts Timer4.
                        int next = this.ListView1.SelectedItems[0].Index + 1;
                        if (next < this.ListView1.Items.Count)
                        {
                            // Clearing before adding keeps a single item selected; the new
                            // selection raises SelectedIndexChanged, which loads that item and
                            // starts Timer4.
                            this.ListView1.SelectedIndices.Clear();
                            this.ListView1.SelectedIndices.Add(next);
                        }
                        else
                        {
                            this.ListView1.SelectedIndices.Clear();
                            this.ListView1.SelectedIndices.Add(0);
                        }
                    }
                    catch (Exception exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        ProjectData.ClearProjectError();
                    }
                }
            }
        }

        /// <summary>
        /// Repeats the list's key handling for when the movie control has focus, and adds F3 to
        /// extract the selected items.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.NoOptimization)]
        private void AxShockwaveFlash1_PreviewKeyDown(object sender, PreviewKeyDownEventArgs e)
        {
            if (e.KeyCode == Keys.F2)
            {
                WindowsApplication1.My.MyProject.Forms.AboutBox1.Close();
                WindowsApplication1.My.MyProject.Forms.AboutBox1.Show();
            }
            if (e.KeyCode == Keys.F12)
            {
                WindowsApplication1.My.MyProject.Forms.AboutBox2.Close();
                WindowsApplication1.My.MyProject.Forms.AboutBox2.Show();
            }
            if (e.KeyCode == Keys.F3)
            {
                this.Button4_Click();
            }
            if (e.KeyCode == Keys.F1)
            {
                // The check is on the border style, not on FullScreen. Pressing F1 again while already
                // borderless does nothing.
                if (base.FormBorderStyle == FormBorderStyle.Sizable)
                {
                    Microsoft.VisualBasic.FileIO.FileSystem.WriteAllText(WindowsApplication1.My.MyProject.Application.Info.DirectoryPath + @"\SCH2.PXD", "1", false);
                    this.FullScreen = 1;
                    base.Focus();
                    base.FormBorderStyle = FormBorderStyle.None;
                    base.WindowState = FormWindowState.Normal;
                    base.WindowState = FormWindowState.Maximized;
                    this.RightP.Visible = false;
                }
            }
            if (e.KeyCode == Keys.Escape)
            {
                // Escape acts only when the window is borderless, and it restores the sizable
                // border whichever path entered full screen.
                if (base.FormBorderStyle == FormBorderStyle.None)
                {
                    Microsoft.VisualBasic.FileIO.FileSystem.WriteAllText(WindowsApplication1.My.MyProject.Application.Info.DirectoryPath + @"\SCH2.PXD", "0", false);
                    this.FullScreen = 0;
                    base.Focus();
                    base.FormBorderStyle = FormBorderStyle.Sizable;
                    base.WindowState = FormWindowState.Normal;
                    this.RightP.Visible = true;
                    this.Timer1.Enabled = true;
                    this.AxShockwaveFlash1.Focus();
                }
            }
        }

        /// <summary>
        /// Disables itself first, so the body runs once per enable. Growing and then shrinking by
        /// one pixel triggers two resize passes and ends at the starting size.
        /// </summary>
        private void Timer1_Tick(object sender, EventArgs e)
        {
            this.Timer1.Enabled = false;
            base.Width++;
            base.Height++;
            base.Width--;
            base.Height--;
        }

        /// <summary>
        /// RightP switches between its designed width of 193 pixels and 5 pixels, where only the
        /// grip strip shows; any other width of 5 or less matches neither branch, and the click
        /// does nothing.
        /// </summary>
        private void Panel1_Click(object sender, EventArgs e)
        {
            if (this.RightP.Width > 5)
            {
                this.RightP.Width = 5;
                this.Panel1.Cursor = Cursors.PanWest;
            }
            else if (this.RightP.Width == 5)
            {
                this.RightP.Width = 0xc1;
                this.Panel1.Cursor = Cursors.PanEast;
            }
        }

        /// <summary>
        /// While the list has focus, handles the about boxes, arrow navigation with wraparound, and
        /// F1 and Escape for full screen.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.NoOptimization)]
        private void ListView1_KeyDown(object sender, KeyEventArgs e)
        {
            if (e.KeyCode == Keys.F2)
            {
                WindowsApplication1.My.MyProject.Forms.AboutBox1.Close();
                WindowsApplication1.My.MyProject.Forms.AboutBox1.Show();
            }
            if (e.KeyCode == Keys.F12)
            {
                WindowsApplication1.My.MyProject.Forms.AboutBox2.Close();
                WindowsApplication1.My.MyProject.Forms.AboutBox2.Show();
            }
            // Arrow handling also needs a selected item, because both branches read
            // SelectedItems[0].
            if (this.ListView1.Focused)
            {
                if (e.KeyCode == Keys.Down)
                {
                    // Down wraps: on the last of 4 items, next is 4, which is not less than 4, so
                    // index 0 is selected.
                    int next = this.ListView1.SelectedItems[0].Index + 1;
                    if (next < this.ListView1.Items.Count)
                    {
                        this.ListView1.SelectedIndices.Clear();
                        this.ListView1.SelectedIndices.Add(next);
                    }
                    else
                    {
                        this.ListView1.SelectedIndices.Clear();
                        this.ListView1.SelectedIndices.Add(0);
                    }
                }
                if (e.KeyCode == Keys.Up)
                {
                    // Up wraps as well: from index 0, previous is -1, so with 4 items index 3 is
                    // selected.
                    int previous = this.ListView1.SelectedItems[0].Index - 1;
                    if (previous == -1)
                    {
                        previous = this.ListView1.Items.Count - 1;
                        this.ListView1.SelectedIndices.Clear();
                        this.ListView1.SelectedIndices.Add(previous);
                    }
                    else
                    {
                        this.ListView1.SelectedIndices.Clear();
                        this.ListView1.SelectedIndices.Add(previous);
                    }
                }
            }
            if (e.KeyCode == Keys.F1)
            {
                if (base.FormBorderStyle == FormBorderStyle.Sizable)
                {
                    Microsoft.VisualBasic.FileIO.FileSystem.WriteAllText(WindowsApplication1.My.MyProject.Application.Info.DirectoryPath + @"\SCH2.PXD", "1", false);
                    this.FullScreen = 1;
                    base.Focus();
                    base.FormBorderStyle = FormBorderStyle.None;
                    base.WindowState = FormWindowState.Normal;
                    base.WindowState = FormWindowState.Maximized;
                    this.RightP.Visible = false;
                }
            }
            if (e.KeyCode == Keys.Escape)
            {
                if (base.FormBorderStyle == FormBorderStyle.None)
                {
                    Microsoft.VisualBasic.FileIO.FileSystem.WriteAllText(WindowsApplication1.My.MyProject.Application.Info.DirectoryPath + @"\SCH2.PXD", "0", false);
                    this.FullScreen = 0;
                    base.Focus();
                    base.FormBorderStyle = FormBorderStyle.Sizable;
                    base.WindowState = FormWindowState.Normal;
                    this.RightP.Visible = true;
                    this.AxShockwaveFlash1.Focus();
                    this.Timer1.Enabled = true;
                }
            }
        }

        private void ListView1_MouseDown(object sender, MouseEventArgs e)
        {
        }

        /// <summary>
        /// A click on empty space clears the selection. Reselecting PlayedIndex keeps the current item
        /// highlighted, and it does not reload the movie because LoadedPath still matches.
        /// </summary>
        private void ListView1_MouseUp(object sender, MouseEventArgs e)
        {
            try
            {
                if ((this.ListView1.SelectedIndices.Count == 0) && (this.PlayedIndex != -1))
                {
                    this.ListView1.SelectedIndices.Clear();
                    this.ListView1.SelectedIndices.Add(this.PlayedIndex);
                }
            }
            catch (Exception exception1)
            {
                // An exception while reselecting is swallowed, which leaves the list with nothing
                // selected.
                ProjectData.SetProjectError(exception1);
                ProjectData.ClearProjectError();
            }
        }

        /// <summary>
        /// The list takes F3 here, since ListView1_KeyDown has no F3 case.
        /// </summary>
        private void ListView1_PreviewKeyDown(object sender, PreviewKeyDownEventArgs e)
        {
            if (e.KeyCode == Keys.F3)
            {
                this.Button4_Click();
            }
        }

        /// <summary>
        /// This loads the newly selected item. LoadedPath holds the Tag of the last item loaded, so
        /// selecting the same item again only resumes play. Timer4 is always started afterwards to
        /// release the pending-advance flag.
        /// </summary>
        private void ListView1_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (this.ListView1.SelectedIndices.Count != 0)
            {
                try
                {
                    // LoadedPath is compared with the Tag object by value and case-sensitively, so
                    // a Tag that differs only in case counts as a new path.
                    if (Operators.ConditionalCompareObjectNotEqual(this.LoadedPath, this.ListView1.SelectedItems[0].Tag, false))
                    {
                        // LoadedPath is updated before loading, so even a missing file counts as
                        // loaded, and reselecting that item skips both the load and the error
                        // message.
                        this.LoadedPath = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(this.ListView1.SelectedItems[0].Tag);
                        // Items with empty text are not loaded, but PlayedIndex is still updated and Play
                        // is still called.
                        if (Operators.CompareString(this.ListView1.SelectedItems[0].Text, "", false) != 0)
                        {
                            if (WindowsApplication1.My.MyProject.Computer.FileSystem.FileExists(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(this.ListView1.SelectedItems[0].Tag)))
                            {
                                if ((Operators.CompareString(WindowsApplication1.My.MyProject.Computer.FileSystem.GetFileInfo(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(this.ListView1.SelectedItems[0].Tag)).Extension, ".flv", true) == 0) | (Operators.CompareString(WindowsApplication1.My.MyProject.Computer.FileSystem.GetFileInfo(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(this.ListView1.SelectedItems[0].Tag)).Extension, ".f4v", true) == 0))
                                {
                                    this.AxShockwaveFlash1.AllowFullScreen = "true";
                                    this.IsFLV = true;
                                    // The helper movie is reused here as in Form1_Load, so
                                    // switching between videos only rewrites PCH.PXD.
                                    if (Operators.CompareString(this.AxShockwaveFlash1.Movie, this.ProgramFolder + @"\ef3c.swf", false) != 0)
                                    {
                                        this.AxShockwaveFlash1.Movie = "A";
                                        this.AxShockwaveFlash1.BackgroundColor = 0;
                                        this.AxShockwaveFlash1.Movie = this.ProgramFolder + @"\ef3c.swf";
                                    }
                                    if (this.AxShockwaveFlash1.Menu)
                                    {
                                        this.AxShockwaveFlash1.Menu = false;
                                    }
                                    Microsoft.VisualBasic.FileIO.FileSystem.WriteAllText(this.ProgramFolder + @"\PCH.PXD", Microsoft.VisualBasic.CompilerServices.Conversions.ToString(this.ListView1.SelectedItems[0].Tag), false);
                                }
                                else
                                {
                                    this.AxShockwaveFlash1.Movie = "X";
                                    this.IsFLV = false;
                                    this.AxShockwaveFlash1.Menu = true;
                                    this.AxShockwaveFlash1.BGColor = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(-1);
                                    this.AxShockwaveFlash1.ScaleMode = 0;
                                    this.AxShockwaveFlash1.AlignMode = 0;
                                    this.AxShockwaveFlash1.AllowFullScreen = "false";
                                    this.AxShockwaveFlash1.Movie = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(this.ListView1.SelectedItems[0].Tag);
                                    // ChosenAlign and ChosenScale are applied after Movie is
                                    // assigned, and only on this non-video path.
                                    if (this.ChosenAlign != -1)
                                    {
                                        this.AxShockwaveFlash1.AlignMode = this.ChosenAlign;
                                    }
                                    if (Operators.CompareString(this.ChosenScale, "-1", false) != 0)
                                    {
                                        this.AxShockwaveFlash1.CtlScale = this.ChosenScale;
                                    }
                                }
                            }
                            else
                            {
                                this.AxShockwaveFlash1.BGColor = Microsoft.VisualBasic.CompilerServices.Conversions.ToString(-1);
                                this.AxShockwaveFlash1.ScaleMode = 0;
                                this.AxShockwaveFlash1.AlignMode = 0;
                                this.AxShockwaveFlash1.Movie = "a";
                                Interaction.MsgBox("Error in loading file.\r\nFile location might be changed.", MsgBoxStyle.Critical, "Flash Manager");
                            }
                        }
                    }
                    // Play has its own try, so a failure there is silent, while other errors in
                    // the outer try reach the message box.
                    try
                    {
                        // PlayedIndex is recorded even when LoadedPath matched and nothing was
                        // reloaded.
                        this.PlayedIndex = this.ListView1.SelectedItems[0].Index;
                        this.AxShockwaveFlash1.Play();
                    }
                    catch (Exception exception1)
                    {
                        ProjectData.SetProjectError(exception1);
                        ProjectData.ClearProjectError();
                    }
                }
                catch (Exception exception2)
                {
                    ProjectData.SetProjectError(exception2);
                    Interaction.MsgBox(exception2.Message, MsgBoxStyle.OkOnly, "Flash Manager");
                    ProjectData.ClearProjectError();
                }
            }
            // Timer4 starts even when nothing is selected, so the pending flag is released
            // whatever the outcome.
            this.Timer4.Enabled = true;
        }

        private void AxShockwaveFlash1_Enter(object sender, EventArgs e)
        {
        }

        private void Timer4_Tick(object sender, EventArgs e)
        {
            this.Timer4.Enabled = false;
            this.AdvancePending = 0;
        }

        /// <summary>
        /// For videos, focus is handed to the list so arrows and shortcuts go through
        /// ListView1_KeyDown; for other files, focus stays in the movie control so the movie
        /// receives the keys.
        /// </summary>
        private void AxShockwaveFlash1_GotFocus(object sender, EventArgs e)
        {
            if (this.IsFLV)
            {
                if (!this.ListView1.Focused)
                {
                    this.ListView1.Focus();
                }
            }
            else if (!this.AxShockwaveFlash1.Focused)
            {
                this.AxShockwaveFlash1.Focus();
            }
        }

        /// <summary>
        /// Copies each selected item into its own folder under the chosen destination: the main
        /// file goes in renamed to the item name plus its lowercased extension, and every other
        /// top-level file from the item's folder goes into an Additional Files subfolder. Example:
        /// item Intro whose Tag ends in .FLV yields dest\Intro\Intro.flv.
        /// </summary>
        [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.NoOptimization)]
        private void Button4_Click()
        {
            FolderBrowserDialog dialog = new FolderBrowserDialog
            {
                Description = "Extract the selected files from the gallery ( They will be extracted as folders ) ",
                ShowNewFolderButton = true
            };
            try
            {
                if (dialog.ShowDialog() == DialogResult.OK)
                {
                    IEnumerator itemEnumerator = null;
                    try
                    {
                        itemEnumerator = this.ListView1.SelectedItems.GetEnumerator();
                        while (itemEnumerator.MoveNext())
                        {
                            ListViewItem item = (ListViewItem)itemEnumerator.Current;
                            // When the destination folder already exists, No skips the item and
                            // Yes replaces the folder.
                            if (WindowsApplication1.My.MyProject.Computer.FileSystem.DirectoryExists(dialog.SelectedPath + @"\" + item.Text))
                            {
                                if (Interaction.MsgBox("Another directory with the name ' " + item.Text + " ' already exists.\r\nDo you want to replace it with this one ?", MsgBoxStyle.YesNo | MsgBoxStyle.Critical | MsgBoxStyle.Question, null) != MsgBoxResult.Yes)
                                {
                                    continue;
                                }
                            }
                            try
                            {
                                // The delete runs for every item that is not skipped; when no
                                // folder exists it throws, the error is ignored, and a fresh
                                // folder is created next.
                                WindowsApplication1.My.MyProject.Computer.FileSystem.DeleteDirectory(dialog.SelectedPath + @"\" + item.Text, DeleteDirectoryOption.DeleteAllContents);
                            }
                            catch (Exception exception1)
                            {
                                ProjectData.SetProjectError(exception1);
                                ProjectData.ClearProjectError();
                            }
                            WindowsApplication1.My.MyProject.Computer.FileSystem.CreateDirectory(dialog.SelectedPath + @"\" + item.Text);
                            Microsoft.VisualBasic.FileSystem.FileCopy(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(item.Tag), dialog.SelectedPath + @"\" + item.Text + @"\" + item.Text + Microsoft.VisualBasic.FileIO.FileSystem.GetFileInfo(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(item.Tag)).Extension.ToLower());
                            // GetFiles lists only top-level files, so subfolders of the item
                            // folder are not copied.
                            string[] files = System.IO.Directory.GetFiles(Microsoft.VisualBasic.FileIO.FileSystem.GetParentPath(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(item.Tag)));
                            foreach (string additionalFile in files)
                            {
                                if (!additionalFile.Contains("o+0-z,vaq60mbb1_+"))
                                {
                                    // Additional Files is created only once an extra file is
                                    // found, so an item whose folder holds nothing but the marked
                                    // file gets no such folder.
                                    WindowsApplication1.My.MyProject.Computer.FileSystem.CreateDirectory(dialog.SelectedPath + @"\" + item.Text + @"\Additional Files");
                                    Microsoft.VisualBasic.FileSystem.FileCopy(additionalFile, dialog.SelectedPath + @"\" + item.Text + @"\Additional Files\" + Microsoft.VisualBasic.FileIO.FileSystem.GetName(additionalFile));
                                }
                            }
                        }
                    }
                    finally
                    {
                        if (itemEnumerator is System.IDisposable)
                        {
                            (itemEnumerator as System.IDisposable).Dispose();
                        }
                    }
                    // Shown after the loop even when some items were skipped; an exception instead
                    // jumps to the catch and stops the remaining items.
                    Interaction.MsgBox("The files are extracted.", MsgBoxStyle.Information, null);
                }
            }
            catch (Exception exception2)
            {
                ProjectData.SetProjectError(exception2);
                Interaction.MsgBox(exception2.Message + "\r\nTry to run the gallery as Administrator .", MsgBoxStyle.Exclamation, null);
                ProjectData.ClearProjectError();
            }
        }

        /// <summary>
        /// Event-signature wrapper, so a button click reaches the same routine as F3.
        /// </summary>
        [DebuggerStepThrough]
        private void Button4_Click(object sender, EventArgs e)
        {
            this.Button4_Click();
        }
    }
}
