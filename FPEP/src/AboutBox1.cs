using Microsoft.VisualBasic.CompilerServices;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace WindowsApplication1
{
    /// <summary>
    /// The gallery's keys, shown by F2.
    /// </summary>
    [DesignerGenerated]
    public sealed class AboutBox1 : Form
    {
        [AccessedThroughProperty("Label1")]
        private Label _Label1;

        [DebuggerNonUserCode()]
        public AboutBox1()
        {
            this.InitializeComponent();
        }

        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.Label1 = new Label();
            this.SuspendLayout();
            this.Label1.AutoSize = true;
            this.Label1.Font = new Font("Arial", 12f, FontStyle.Regular, GraphicsUnit.Point, 0);
            this.Label1.Location = new Point(12, 9);
            this.Label1.Name = "Label1";
            this.Label1.Size = new Size(300, 90);
            this.Label1.TabIndex = 0;
            this.Label1.Text = "F1 :  Full screen\r\nEscape :  Back from full screen\r\nF3 :  Extract the selected items\r\nUp / Down :  Move in the playlist\r\nF12 :  About";
            this.AutoScaleDimensions = new SizeF(6f, 13f);
            this.AutoScaleMode = AutoScaleMode.Font;
            this.ClientSize = new Size(320, 110);
            this.Controls.Add(this.Label1);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "AboutBox1";
            this.Padding = new Padding(9);
            this.ShowInTaskbar = false;
            this.StartPosition = FormStartPosition.CenterScreen;
            this.Text = "Keys";
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        internal Label Label1
        {
            [DebuggerNonUserCode()]
            get
            {
                return this._Label1;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                this._Label1 = value;
            }
        }
    }
}
