// The gallery player (FPEP.exe), run through Form1 in a gallery made beside this exe.
using System;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using AxShockwaveFlashObjects;
using WindowsApplication1;

public class GalleryTests
{
    const string Mark = " o+0-z,vaq60mbb1_+";
    const BindingFlags Hidden = BindingFlags.NonPublic | BindingFlags.Instance;
    static readonly string Dir = Path.GetDirectoryName(Assembly.GetEntryAssembly().Location);
    static readonly string Out = Dir + ".out";

    static void Swf(string path, int frames)
    {
        File.WriteAllBytes(path, new byte[] { (byte)'F', (byte)'W', (byte)'S', 9, 13, 0, 0, 0, 0, 0, 12, (byte)frames, 0 });
    }

    static void Item(string folder, string ext, params string[] others)
    {
        string dir = Path.Combine(Dir, folder);
        if (Directory.Exists(dir)) Directory.Delete(dir, true);
        Directory.CreateDirectory(dir);
        string main = Path.Combine(dir, folder.Substring(6) + Mark + ext);
        if (ext == ".FLV") File.WriteAllBytes(main, new byte[] { (byte)'F', (byte)'L', (byte)'V', 1 }); else Swf(main, 10);
        foreach (string other in others) File.WriteAllText(Path.Combine(dir, other), other);
    }

    static Form1 Open()
    {
        Item("000001Intro", ".swf");
        Item("000002Clip", ".FLV", "notes.txt");
        Item("000003Game", ".SWF");
        Swf(Path.Combine(Dir, "ef3c.swf"), 5);
        var form = new Form1();
        form.Show();
        Application.DoEvents();
        return form;
    }

    static T Get<T>(Form1 form, string name) { return (T)typeof(Form1).GetProperty(name, Hidden).GetValue(form, null); }
    static ListView List(Form1 form) { return Get<ListView>(form, "ListView1"); }
    static AxShockwaveFlash Player(Form1 form) { return Get<AxShockwaveFlash>(form, "AxShockwaveFlash1"); }
    static ListViewItem Find(ListView list, string name) { return list.Items.Cast<ListViewItem>().First(i => i.Text == name); }
    static string Tag(ListView list, string name) { return (string)Find(list, name).Tag; }
    static string Read(string file) { return File.ReadAllText(Path.Combine(Dir, file)); }
    static void Pump(double seconds) { TestRunner.WaitFor(() => false, seconds); }

    static void On(Control control, string method, EventArgs e)
    {
        typeof(Control).GetMethod(method, Hidden, null, new[] { e.GetType() }, null).Invoke(control, new object[] { e });
    }

    static void Select(ListView list, string name)
    {
        list.SelectedIndices.Clear();
        Find(list, name).Selected = true;
    }

    /// <summary>Runs an extract, answering its folder dialog with Out.</summary>
    static void Extract(Action start)
    {
        var answer = new Timer { Interval = 100 };
        answer.Tick += (s, e) =>
        {
            foreach (Form box in Application.OpenForms.Cast<Form>().ToList())
            {
                var owner = box.GetType().GetField("owner", Hidden);
                if (owner != null && owner.GetValue(box) is FolderBrowserDialog)
                {
                    typeof(FolderBrowserDialog).GetField("selectedPath", Hidden).SetValue(owner.GetValue(box), Out);
                    box.DialogResult = DialogResult.OK;
                }
            }
        };
        answer.Start();
        start();
        answer.Dispose();
    }

    public void TestLoadListsItemsAndPlaysFirst()
    {
        // A folder without a main file is not an item.
        Directory.CreateDirectory(Path.Combine(Dir, "Notes"));
        var form = Open();
        var list = List(form);
        var rows = list.Items.Cast<ListViewItem>().Select(i => i.Text + i.SubItems[1].Text);
        TestRunner.Check(string.Join(",", rows) == "Intro.swf,Clip.flv,Game.swf", "items with types, in folder order: " + string.Join(",", rows));
        TestRunner.Check(list.SelectedIndices.Count == 1 && list.SelectedIndices[0] == 0, "first selected");
        TestRunner.Check(Player(form).Movie == Tag(list, "Intro") && Player(form).TotalFrames > 0, "first loaded");
        TestRunner.Check(form.Text == Path.GetFileNameWithoutExtension(Application.ExecutablePath), "title " + form.Text);
        form.Close();
    }

    public void TestSelectLoadsFlvThroughHelperAndMissingFileClears()
    {
        var form = Open();
        var list = List(form);
        var player = Player(form);
        Select(list, "Game");
        TestRunner.Check(player.Movie == Tag(list, "Game") && player.TotalFrames == 10, "swf loaded");
        File.Delete(Path.Combine(Dir, "PCH.PXD"));
        Select(list, "Clip");
        TestRunner.Check(player.Movie == Dir + @"\ef3c.swf" && player.TotalFrames == 5 && Read("PCH.PXD") == Tag(list, "Clip"), "flv through ef3c.swf");
        File.Delete(Tag(list, "Intro"));
        Select(list, "Intro");
        TestRunner.Check(TestRunner.Shown.Any(s => s.Contains("Error in loading file")) && player.Movie == "a" && player.TotalFrames == 0, "missing file: " + string.Join("|", TestRunner.Shown));
        form.Close();
    }

    public void TestNextCommandMovesOnceAndWraps()
    {
        var form = Open();
        var list = List(form);
        var player = Player(form);
        Pump(0.3);
        player.RaiseFSCommand("lo20sk493", "");
        player.RaiseFSCommand("lo20sk493", "");
        TestRunner.Check(list.SelectedIndices[0] == 1, "moved once");
        Pump(0.3);
        player.RaiseFSCommand("lo20sk493", "");
        Pump(0.3);
        player.RaiseFSCommand("lo20sk493", "");
        TestRunner.Check(list.SelectedIndices[0] == 0 && player.Movie.Length > 1, "wrapped to the first");
        list.Focus();
        On(list, "OnKeyDown", new KeyEventArgs(Keys.Up));
        TestRunner.Check(list.SelectedIndices[0] == 2, "Up wraps to the last");
        On(list, "OnKeyDown", new KeyEventArgs(Keys.Down));
        TestRunner.Check(list.SelectedIndices[0] == 0, "Down wraps to the first");
        form.Close();
    }

    public void TestFullScreenByKeyAndCommand()
    {
        var form = Open();
        var player = Player(form);
        var side = Get<Panel>(form, "RightP");
        Func<bool> full = () => form.FormBorderStyle == FormBorderStyle.None && !side.Visible && Read("SCH2.PXD") == "1";
        Func<bool> windowed = () => form.FormBorderStyle == FormBorderStyle.Sizable && form.WindowState == FormWindowState.Normal && side.Visible && Read("SCH2.PXD") == "0";
        On(player, "OnPreviewKeyDown", new PreviewKeyDownEventArgs(Keys.F1));
        TestRunner.Check(full(), "F1 full screen");
        player.RaiseFSCommand("lo20sk49", "fullScreen");
        TestRunner.Check(windowed(), "command back");
        player.RaiseFSCommand("lo20sk49", "fullScreen");
        TestRunner.Check(full(), "command full screen");
        On(player, "OnPreviewKeyDown", new PreviewKeyDownEventArgs(Keys.Escape));
        TestRunner.Check(form.FormBorderStyle == FormBorderStyle.Sizable && side.Visible && Read("SCH2.PXD") == "0", "Escape back");
        form.Close();
    }

    public void TestExtractCopiesAndReplacesOnlyOnYes()
    {
        var form = Open();
        var list = List(form);
        if (Directory.Exists(Out)) Directory.Delete(Out, true);
        Directory.CreateDirectory(Out);
        list.SelectedIndices.Clear();
        Find(list, "Clip").Selected = true;
        Find(list, "Game").Selected = true;
        Extract(() => Get<Button>(form, "Button4").PerformClick());
        string clip = Path.Combine(Out, "Clip");
        TestRunner.Check(File.Exists(Path.Combine(clip, "Clip.flv")) && Directory.GetFiles(Path.Combine(clip, "Additional Files")).Select(Path.GetFileName).SequenceEqual(new[] { "notes.txt" }), "Clip extracted");
        TestRunner.Check(File.Exists(Path.Combine(Out, "Game", "Game.swf")) && !Directory.Exists(Path.Combine(Out, "Game", "Additional Files")), "Game extracted, extension lowered");
        TestRunner.Check(TestRunner.Shown.Last().EndsWith("The files are extracted."), "told: " + string.Join("|", TestRunner.Shown));
        File.WriteAllText(Path.Combine(clip, "old.txt"), "");
        TestRunner.Answer = DialogResult.No;
        Extract(() => On(list, "OnPreviewKeyDown", new PreviewKeyDownEventArgs(Keys.F3)));
        TestRunner.Check(File.Exists(Path.Combine(clip, "old.txt")), "kept on No");
        TestRunner.Answer = DialogResult.Yes;
        Extract(() => On(list, "OnPreviewKeyDown", new PreviewKeyDownEventArgs(Keys.F3)));
        TestRunner.Check(!File.Exists(Path.Combine(clip, "old.txt")) && File.Exists(Path.Combine(clip, "Clip.flv")), "replaced on Yes");
        form.Close();
    }

    public void TestGripHidesListAndKeysOpenBoxes()
    {
        var form = Open();
        var side = Get<Panel>(form, "RightP");
        var grip = Get<Panel>(form, "Panel1");
        On(grip, "OnClick", EventArgs.Empty);
        TestRunner.Check(side.Width == 5, "list hidden");
        On(grip, "OnClick", EventArgs.Empty);
        TestRunner.Check(side.Width == 0xc1, "list shown");
        On(form, "OnKeyDown", new KeyEventArgs(Keys.F2));
        On(List(form), "OnKeyDown", new KeyEventArgs(Keys.F2));
        On(Player(form), "OnPreviewKeyDown", new PreviewKeyDownEventArgs(Keys.F12));
        Pump(0.3);
        var open = Application.OpenForms.Cast<Form>().Where(f => f.Visible).ToList();
        TestRunner.Check(open.OfType<AboutBox1>().Count() == 1 && open.OfType<AboutBox2>().Count() == 1, "boxes open");
        foreach (var box in open.Where(f => f != form)) box.Close();
        form.Close();
    }
}
