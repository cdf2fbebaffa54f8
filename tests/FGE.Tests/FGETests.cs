// FGE started as FM2's packers start it, from the install's Data folder.
using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Text;

public class FGETests
{
    static string Dir(string name)
    {
        var dir = Path.Combine(Path.GetTempPath(), name + Guid.NewGuid().ToString("N"));
        Directory.CreateDirectory(dir);
        return dir;
    }

    static Process Pack(string argument)
    {
        return Process.Start("mono", "FGE.exe \"" + argument + "\"");
    }

    static byte[] Record(string name, byte[] bytes)
    {
        return Encoding.ASCII.GetBytes(name + "'" + bytes.Length + "'").Concat(bytes).ToArray();
    }

    public void TestWritesStubAndPayloadRecords()
    {
        var dir = Dir("fge");
        File.WriteAllBytes("FPEP3/FPEE.exe", Encoding.ASCII.GetBytes("STUB"));
        File.WriteAllBytes("FPEP3/ef3c.swf", Encoding.ASCII.GetBytes("PLAYER"));
        File.WriteAllText(dir + "/a.swf", "FWS-one");
        File.WriteAllText(dir + "/b.flv", "FLV");
        File.WriteAllText(dir + "/x.txt", "extra");
        File.WriteAllText(dir + "/y.txt", "more");
        var target = dir + "/gallery.exe";
        var fge = Pack(dir + "/a.swf>" + dir + "/x.txt?" + dir + "/y.txt?|" + dir + "/b.flv>|" + target);
        TestRunner.Check(fge.WaitForExit(30000) && File.Exists(target), "the gallery is written");
        var expected = Encoding.ASCII.GetBytes("STUB")
            .Concat(Record(target.Replace("\\", ""), File.ReadAllBytes("FPEP3/FPEP.exe")))
            .Concat(Record("ef3c.swf", Encoding.ASCII.GetBytes("PLAYER")));
        foreach (var part in new[] { "FPEP3/AxInterop.ShockwaveFlashObjects.dll", "FPEP3/Interop.ShockwaveFlashObjects.dll", "SkinOverPlayStopSeekFullVol.swf", "SkinUnderPlayStopSeekFullVol.swf" })
            expected = expected.Concat(Record(Path.GetFileName(part), File.ReadAllBytes(part)));
        expected = expected.Concat(Record("a.swfb|", File.ReadAllBytes(dir + "/a.swf")))
            .Concat(Record("x.txtc|", File.ReadAllBytes(dir + "/x.txt")))
            .Concat(Record("y.txtc|", File.ReadAllBytes(dir + "/y.txt")))
            .Concat(Record("b.flvb|", File.ReadAllBytes(dir + "/b.flv")));
        TestRunner.Check(File.ReadAllBytes(target).SequenceEqual(expected), "the records follow the stub in order");
    }

    public void TestMissingInputGivesItsMessage()
    {
        var dir = Dir("fgemissing");
        var fge = Pack(dir + "/gone.swf>|" + dir + "/out.exe");
        try
        {
            TestRunner.Check(!fge.WaitForExit(5000), "FGE waits on its message box instead of ending");
            TestRunner.Check(!File.Exists(dir + "/out.exe"), "nothing is written");
        }
        finally
        {
            if (!fge.HasExited) fge.Kill();
        }
    }
}
