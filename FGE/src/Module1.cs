using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Windows.Forms;

namespace ConsoleApplication1
{
    
    internal static class Module1
    {
        
        private static long Position = 0L;
        
        private static System.Windows.Forms.Panel Panel1 = new System.Windows.Forms.Panel();
        
        private static int ListNumber = 1;
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining | System.Runtime.CompilerServices.MethodImplOptions.NoOptimization), System.STAThread()]
        public static void Main()
        {
            try
            {
                string argument = "";
                foreach (string arg in new Microsoft.VisualBasic.ApplicationServices.ConsoleApplicationBase().CommandLineArgs)
                {
                    if (arg.Contains(">"))
                    {
                        argument = arg;
                        break;
                    }
                }
                if (argument == "")
                {
                    return;
                }
                string targetName = "";
                var Helper = new System.Windows.Forms.RichTextBox();
                Helper.Text = argument;
                var fileList = new System.Windows.Forms.ListView();
                while (Helper.Text.Contains("|"))
                {
                    Helper.Find(">");
                    Helper.SelectedText = "";
                    int pos = Helper.SelectionStart;
                    Helper.SelectionStart = 0;
                    Helper.SelectionLength = pos;
                    string mainFile = Helper.SelectedText;
                    Helper.SelectedText = "";
                    Helper.Find("|");
                    Helper.SelectedText = "";
                    pos = Helper.SelectionStart;
                    Helper.SelectionStart = 0;
                    Helper.SelectionLength = pos;
                    var RichTextBox1 = new System.Windows.Forms.RichTextBox();
                    RichTextBox1.Text = Helper.SelectedText;
                    Helper.SelectedText = "";
                    var extraList = new System.Windows.Forms.ListBox();
                    extraList.Name = "list" + Module1.ListNumber.ToString();
                    extraList.Visible = false;
                    Module1.ListNumber = checked(Module1.ListNumber + 1);
                    while (RichTextBox1.Text.Contains("?"))
                    {
                        RichTextBox1.Find("?");
                        RichTextBox1.SelectedText = "";
                        pos = RichTextBox1.SelectionStart;
                        RichTextBox1.SelectionStart = 0;
                        RichTextBox1.SelectionLength = pos;
                        extraList.Items.Add(RichTextBox1.SelectedText);
                        RichTextBox1.SelectedText = "";
                    }
                    fileList.Items.Add(mainFile).Tag = extraList.Name;
                    Module1.Panel1.Controls.Add(extraList);
                }
                string target = Helper.Text;
                var nameBox = new System.Windows.Forms.RichTextBox();
                nameBox.Text = target;
                while (nameBox.Text.Contains("\\")) {
                    nameBox.Find("\\");
                    nameBox.SelectedText = "";
                }
                nameBox.SelectionLength = nameBox.TextLength;
                targetName = nameBox.SelectedText;
                string stub = System.Windows.Forms.Application.StartupPath + "\\FPEP3\\FPEE.exe";
                string player = System.Windows.Forms.Application.StartupPath + "\\FPEP3\\FPEP.exe";
                string playerMovie = System.Windows.Forms.Application.StartupPath + "\\FPEP3\\ef3c.swf";
                checked
                {
                    int total = 0;
                    total += (int)Microsoft.VisualBasic.FileSystem.FileLen(player);
                    total += Microsoft.VisualBasic.FileSystem.FileLen(player).ToString().Length;
                    total += Strings.Len(targetName) + 2;
                    total += (int)Microsoft.VisualBasic.FileSystem.FileLen(playerMovie);
                    total += Microsoft.VisualBasic.FileSystem.FileLen(playerMovie).ToString().Length;
                    total += Strings.Len(Microsoft.VisualBasic.FileIO.FileSystem.GetName(playerMovie)) + 2;
                    foreach (System.Windows.Forms.ListViewItem item in fileList.Items)
                    {
                        total += (int)Microsoft.VisualBasic.FileSystem.FileLen(item.Text);
                        total += Microsoft.VisualBasic.FileSystem.FileLen(item.Text).ToString().Length;
                        total += Strings.Len(Microsoft.VisualBasic.FileIO.FileSystem.GetName(item.Text)) + 4;
                        System.Windows.Forms.ListBox.ObjectCollection extras = ((System.Windows.Forms.ListBox)Panel1.Controls[Conversions.ToString(item.Tag)]).Items;
                        foreach (object extra in extras)
                        {
                            total += (int)Microsoft.VisualBasic.FileSystem.FileLen(Conversions.ToString(extra));
                            total += Microsoft.VisualBasic.FileSystem.FileLen(Conversions.ToString(extra)).ToString().Length;
                            total += Strings.Len(Microsoft.VisualBasic.FileIO.FileSystem.GetName(Conversions.ToString(extra))) + 4;
                        }
                    }
                    total += (int)Microsoft.VisualBasic.FileSystem.FileLen(System.Windows.Forms.Application.StartupPath + "\\FPEP3\\AxInterop.ShockwaveFlashObjects.dll");
                    total += Microsoft.VisualBasic.FileSystem.FileLen(System.Windows.Forms.Application.StartupPath + "\\FPEP3\\AxInterop.ShockwaveFlashObjects.dll").ToString().Length;
                    total += Strings.Len(Microsoft.VisualBasic.FileIO.FileSystem.GetName(System.Windows.Forms.Application.StartupPath + "\\FPEP3\\AxInterop.ShockwaveFlashObjects.dll")) + 2;
                    total += (int)Microsoft.VisualBasic.FileSystem.FileLen(System.Windows.Forms.Application.StartupPath + "\\FPEP3\\Interop.ShockwaveFlashObjects.dll");
                    total += Microsoft.VisualBasic.FileSystem.FileLen(System.Windows.Forms.Application.StartupPath + "\\FPEP3\\Interop.ShockwaveFlashObjects.dll").ToString().Length;
                    total += Strings.Len(Microsoft.VisualBasic.FileIO.FileSystem.GetName(System.Windows.Forms.Application.StartupPath + "\\FPEP3\\Interop.ShockwaveFlashObjects.dll")) + 2;
                    total += (int)Microsoft.VisualBasic.FileSystem.FileLen(System.Windows.Forms.Application.StartupPath + "\\SkinOverPlayStopSeekFullVol.swf");
                    total += Microsoft.VisualBasic.FileSystem.FileLen(System.Windows.Forms.Application.StartupPath + "\\SkinOverPlayStopSeekFullVol.swf").ToString().Length;
                    total += Strings.Len(Microsoft.VisualBasic.FileIO.FileSystem.GetName(System.Windows.Forms.Application.StartupPath + "\\SkinOverPlayStopSeekFullVol.swf")) + 2;
                    total += (int)Microsoft.VisualBasic.FileSystem.FileLen(System.Windows.Forms.Application.StartupPath + "\\SkinUnderPlayStopSeekFullVol.swf");
                    total += Microsoft.VisualBasic.FileSystem.FileLen(System.Windows.Forms.Application.StartupPath + "\\SkinUnderPlayStopSeekFullVol.swf").ToString().Length;
                    total += Strings.Len(Microsoft.VisualBasic.FileIO.FileSystem.GetName(System.Windows.Forms.Application.StartupPath + "\\SkinUnderPlayStopSeekFullVol.swf")) + 2;
                    byte[] payload = new byte[total];
                    {
                        var playerBytes = Microsoft.VisualBasic.FileIO.FileSystem.ReadAllBytes(player);
                        foreach (char letter in targetName)
                        {
                            payload[(int)Position] = (byte)Strings.Asc(letter);
                            Position += 1L;
                        }
                        payload[(int)Position] = 39;
                        Position += 1L;
                        foreach (char letter in Microsoft.VisualBasic.FileSystem.FileLen(player).ToString())
                        {
                            payload[(int)Position] = (byte)Strings.Asc(letter);
                            Position += 1L;
                        }
                        payload[(int)Position] = 39;
                        Position += 1L;
                        for (int i = 0, loopTo = (int)(Microsoft.VisualBasic.FileSystem.FileLen(player) - 1L); i <= loopTo; i++)
                        {
                            payload[(int)Position] = playerBytes[i];
                            Position += 1L;
                        }
                    }
                    {
                        var playerMovieBytes = Microsoft.VisualBasic.FileIO.FileSystem.ReadAllBytes(playerMovie);
                        foreach (char letter in Microsoft.VisualBasic.FileIO.FileSystem.GetName(playerMovie))
                        {
                            payload[(int)Position] = (byte)Strings.Asc(letter);
                            Position += 1L;
                        }
                        payload[(int)Position] = 39;
                        Position += 1L;
                        foreach (char letter in Microsoft.VisualBasic.FileSystem.FileLen(playerMovie).ToString())
                        {
                            payload[(int)Position] = (byte)Strings.Asc(letter);
                            Position += 1L;
                        }
                        payload[(int)Position] = 39;
                        Position += 1L;
                        for (int i = 0, loopTo1 = (int)(Microsoft.VisualBasic.FileSystem.FileLen(playerMovie) - 1L); i <= loopTo1; i++)
                        {
                            payload[(int)Position] = playerMovieBytes[i];
                            Position += 1L;
                        }
                    }
                    {
                        var axInteropBytes = Microsoft.VisualBasic.FileIO.FileSystem.ReadAllBytes(Application.StartupPath + "\\FPEP3\\AxInterop.ShockwaveFlashObjects.dll");
                        foreach (char letter in Microsoft.VisualBasic.FileIO.FileSystem.GetName(Application.StartupPath + "\\FPEP3\\AxInterop.ShockwaveFlashObjects.dll"))
                        {
                            payload[(int)Position] = (byte)Strings.Asc(letter);
                            Position += 1L;
                        }
                        payload[(int)Position] = 39;
                        Position += 1L;
                        foreach (char letter in Microsoft.VisualBasic.FileSystem.FileLen(System.Windows.Forms.Application.StartupPath + "\\FPEP3\\AxInterop.ShockwaveFlashObjects.dll").ToString())
                        {
                            payload[(int)Position] = (byte)Strings.Asc(letter);
                            Position += 1L;
                        }
                        payload[(int)Position] = 39;
                        Position += 1L;
                        for (int i = 0, loopTo2 = (int)(Microsoft.VisualBasic.FileSystem.FileLen(Application.StartupPath + "\\FPEP3\\AxInterop.ShockwaveFlashObjects.dll") - 1L); i <= loopTo2; i++)
                        {
                            payload[(int)Position] = axInteropBytes[i];
                            Position += 1L;
                        }
                    }
                    {
                        var interopBytes = Microsoft.VisualBasic.FileIO.FileSystem.ReadAllBytes(Application.StartupPath + "\\FPEP3\\Interop.ShockwaveFlashObjects.dll");
                        foreach (char letter in Microsoft.VisualBasic.FileIO.FileSystem.GetName(Application.StartupPath + "\\FPEP3\\Interop.ShockwaveFlashObjects.dll"))
                        {
                            payload[(int)Position] = (byte)Strings.Asc(letter);
                            Position += 1L;
                        }
                        payload[(int)Position] = 39;
                        Position += 1L;
                        foreach (char letter in Microsoft.VisualBasic.FileSystem.FileLen(System.Windows.Forms.Application.StartupPath + "\\FPEP3\\Interop.ShockwaveFlashObjects.dll").ToString())
                        {
                            payload[(int)Position] = (byte)Strings.Asc(letter);
                            Position += 1L;
                        }
                        payload[(int)Position] = 39;
                        Position += 1L;
                        for (int i = 0, loopTo3 = (int)(Microsoft.VisualBasic.FileSystem.FileLen(Application.StartupPath + "\\FPEP3\\Interop.ShockwaveFlashObjects.dll") - 1L); i <= loopTo3; i++)
                        {
                            payload[(int)Position] = interopBytes[i];
                            Position += 1L;
                        }
                    }
                    {
                        var skinOverBytes = Microsoft.VisualBasic.FileIO.FileSystem.ReadAllBytes(Application.StartupPath + "\\SkinOverPlayStopSeekFullVol.swf");
                        foreach (char letter in Microsoft.VisualBasic.FileIO.FileSystem.GetName(Application.StartupPath + "\\SkinOverPlayStopSeekFullVol.swf"))
                        {
                            payload[(int)Position] = (byte)Strings.Asc(letter);
                            Position += 1L;
                        }
                        payload[(int)Position] = 39;
                        Position += 1L;
                        foreach (char letter in Microsoft.VisualBasic.FileSystem.FileLen(System.Windows.Forms.Application.StartupPath + "\\SkinOverPlayStopSeekFullVol.swf").ToString())
                        {
                            payload[(int)Position] = (byte)Strings.Asc(letter);
                            Position += 1L;
                        }
                        payload[(int)Position] = 39;
                        Position += 1L;
                        for (int i = 0, loopTo4 = (int)(Microsoft.VisualBasic.FileSystem.FileLen(Application.StartupPath + "\\SkinOverPlayStopSeekFullVol.swf") - 1L); i <= loopTo4; i++)
                        {
                            payload[(int)Position] = skinOverBytes[i];
                            Position += 1L;
                        }
                    }
                    {
                        var skinUnderBytes = Microsoft.VisualBasic.FileIO.FileSystem.ReadAllBytes(Application.StartupPath + "\\SkinUnderPlayStopSeekFullVol.swf");
                        foreach (char letter in Microsoft.VisualBasic.FileIO.FileSystem.GetName(Application.StartupPath + "\\SkinUnderPlayStopSeekFullVol.swf"))
                        {
                            payload[(int)Position] = (byte)Strings.Asc(letter);
                            Position += 1L;
                        }
                        payload[(int)Position] = 39;
                        Position += 1L;
                        foreach (char letter in Microsoft.VisualBasic.FileSystem.FileLen(System.Windows.Forms.Application.StartupPath + "\\SkinUnderPlayStopSeekFullVol.swf").ToString())
                        {
                            payload[(int)Position] = (byte)Strings.Asc(letter);
                            Position += 1L;
                        }
                        payload[(int)Position] = 39;
                        Position += 1L;
                        for (int i = 0, loopTo5 = (int)(Microsoft.VisualBasic.FileSystem.FileLen(Application.StartupPath + "\\SkinUnderPlayStopSeekFullVol.swf") - 1L); i <= loopTo5; i++)
                        {
                            payload[(int)Position] = skinUnderBytes[i];
                            Position += 1L;
                        }
                    }
                    foreach (System.Windows.Forms.ListViewItem item in fileList.Items)
                    {
                        {
                            var fileBytes = Microsoft.VisualBasic.FileIO.FileSystem.ReadAllBytes(item.Text);
                            foreach (char letter in Microsoft.VisualBasic.FileIO.FileSystem.GetName(item.Text) + "b|")
                            {
                                payload[(int)Position] = (byte)Strings.Asc(letter);
                                Position += 1L;
                            }
                            payload[(int)Position] = 39;
                            Position += 1L;
                            foreach (char letter in Microsoft.VisualBasic.FileSystem.FileLen(item.Text).ToString())
                            {
                                payload[(int)Position] = (byte)Strings.Asc(letter);
                                Position += 1L;
                            }
                            payload[(int)Position] = 39;
                            Position += 1L;
                            for (int i = 0, loopTo6 = (int)(Microsoft.VisualBasic.FileSystem.FileLen(item.Text) - 1L); i <= loopTo6; i++)
                            {
                                payload[(int)Position] = fileBytes[i];
                                Position += 1L;
                            }
                        }
                        System.Windows.Forms.ListBox.ObjectCollection extras = ((System.Windows.Forms.ListBox)Panel1.Controls[Conversions.ToString(item.Tag)]).Items;
                        foreach (object extra in extras)
                        {
                            {
                                var extraBytes = Microsoft.VisualBasic.FileIO.FileSystem.ReadAllBytes(Conversions.ToString(extra));
                                foreach (char letter in Microsoft.VisualBasic.FileIO.FileSystem.GetName(Conversions.ToString(extra)) + "c|")
                                {
                                    payload[(int)Position] = (byte)Strings.Asc(letter);
                                    Position += 1L;
                                }
                                payload[(int)Position] = 39;
                                Position += 1L;
                                foreach (char letter in Microsoft.VisualBasic.FileSystem.FileLen(Conversions.ToString(extra)).ToString())
                                {
                                    payload[(int)Position] = (byte)Strings.Asc(letter);
                                    Position += 1L;
                                }
                                payload[(int)Position] = 39;
                                Position += 1L;
                                for (int i = 0, loopTo7 = (int)(Microsoft.VisualBasic.FileSystem.FileLen(Conversions.ToString(extra)) - 1L); i <= loopTo7; i++)
                                {
                                    payload[(int)Position] = extraBytes[i];
                                    Position += 1L;
                                }
                            }
                        }
                    }
                    int galleryPosition = 0;
                    byte[] stubBytes = Microsoft.VisualBasic.FileIO.FileSystem.ReadAllBytes(stub);
                    byte[] gallery = new byte[payload.Length + stubBytes.Length];
                    for (int loopTo8 = stubBytes.Length - 1, i = 0; i <= loopTo8; i++)
                        gallery[i] = stubBytes[i];
                    galleryPosition = stubBytes.Length;
                    for (int loopTo9 = payload.Length - 1, i = 0; i <= loopTo9; i++)
                    {
                        gallery[galleryPosition] = payload[i];
                        galleryPosition += 1;
                    }
                    Microsoft.VisualBasic.FileIO.FileSystem.WriteAllBytes(target, gallery, false);
                }
            }
            catch (Exception ex)
            {
                Interaction.MsgBox(ex.Message, MsgBoxStyle.OkOnly, null);
            }
        }
    }
}
