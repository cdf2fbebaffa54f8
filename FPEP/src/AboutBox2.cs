/*
 * An About dialog with fixed size and layout that shows four labels and one link label, and opens
 * a new browser window when the link is clicked. The constructor adds the instance to a static
 * list of weak references shared by every instance, then builds the controls. Each control is
 * reached through a property. The LinkLabel1 setter moves the click handler from the old control
 * to the new one, so the assignment in InitializeComponent is what connects the click.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace WindowsApplication1
{
    [DesignerGenerated]
    public sealed class AboutBox2 : Form
    {
        private IContainer components;
        [AccessedThroughProperty("Label3")]
        private Label _Label3;
        [AccessedThroughProperty("LinkLabel1")]
        private LinkLabel _LinkLabel1;
        [AccessedThroughProperty("Label2")]
        private Label _Label2;
        [AccessedThroughProperty("Label1")]
        private Label _Label1;
        [AccessedThroughProperty("Label4")]
        private Label _Label4;
        /// <summary>
        /// Shared by all instances and guarded by locking on itself. Weak references let registered
        /// forms still be garbage collected.
        /// </summary>
        private static List<WeakReference> __ENCList = new List<WeakReference>();

        [DebuggerNonUserCode()]
        public AboutBox2()
        {
            // Registration comes before InitializeComponent, so the instance is listed even if
            // building the controls throws.
            __ENCAddToList(this);
            this.InitializeComponent();
        }

        [DebuggerNonUserCode()]
        private static void __ENCAddToList(object value)
        {
            checked
            {
                lock (__ENCList)
                {
                    // Dead entries are pruned only when the next Add would grow the list. For
                    // example, with Capacity 4, Count 4 and two live entries, kept ends at 2,
                    // RemoveRange(2, 2) drops the rest, and Capacity becomes 2 before the Add.
                    if (__ENCList.Count == __ENCList.Capacity)
                    {
                        int kept = 0;
                        int last = __ENCList.Count - 1;
                        int index = 0;
                        // Compacts live references to the front in place, keeping their order;
                        // kept counts the survivors.
                        while (index <= last)
                        {
                            WeakReference weakReference = __ENCList[index];
                            if (weakReference.IsAlive)
                            {
                                if (index != kept)
                                    __ENCList[kept] = __ENCList[index];
                                ++kept;
                            }
                            ++index;
                        }
                        __ENCList.RemoveRange(kept, __ENCList.Count - kept);
                        // Trimming capacity to the survivor count means the list must grow again
                        // before the next prune is triggered.
                        __ENCList.Capacity = __ENCList.Count;
                    }
                    __ENCList.Add(new WeakReference(RuntimeHelpers.GetObjectValue(value)));
                }
            }
        }

        // Form overrides dispose to clean up the component list.
        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                // InitializeComponent does not assign components, so the null check matters. The
                // finally block runs base.Dispose even if disposing the container throws.
                if (disposing && this.components != null)
                    this.components.Dispose();
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        /// <summary>
        /// Properties are set between SuspendLayout and ResumeLayout so layout runs once at the
        /// end. Assigning LinkLabel1 through its property attaches the click handler.
        /// </summary>
        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            this.Label3 = new Label();
            this.LinkLabel1 = new LinkLabel();
            this.Label2 = new Label();
            this.Label1 = new Label();
            this.Label4 = new Label();
            this.SuspendLayout();
            this.Label3.AutoSize = true;
            this.Label3.Font = new Font("Arial Narrow", 12f, FontStyle.Regular, GraphicsUnit.Point, 0);
            this.Label3.Location = new Point(12, 62);
            this.Label3.Name = "Label3";
            this.Label3.Size = new Size(249, 20);
            this.Label3.TabIndex = 11;
            this.Label3.Text = "For more information and free products ,";
            this.LinkLabel1.AutoSize = true;
            this.LinkLabel1.Font = new Font("Microsoft Sans Serif", 12f, FontStyle.Regular, GraphicsUnit.Point, 0);
            this.LinkLabel1.Location = new Point(57, 86);
            this.LinkLabel1.Name = "LinkLabel1";
            this.LinkLabel1.Size = new Size(214, 20);
            this.LinkLabel1.TabIndex = 10;
            this.LinkLabel1.TabStop = true;
            this.LinkLabel1.Text = "http://flashmanager.example/";
            this.Label2.AutoSize = true;
            this.Label2.Font = new Font("Arial", 12f, FontStyle.Regular, GraphicsUnit.Point, 0);
            this.Label2.Location = new Point(13, 88);
            this.Label2.Name = "Label2";
            this.Label2.Size = new Size(47, 18);
            this.Label2.TabIndex = 9;
            this.Label2.Text = "Visit :";
            this.Label1.AutoSize = true;
            this.Label1.Font = new Font("Arial", 12f, FontStyle.Regular, GraphicsUnit.Point, 0);
            this.Label1.Location = new Point(10, 9);
            this.Label1.Name = "Label1";
            this.Label1.Size = new Size(211, 36);
            this.Label1.TabIndex = 8;
            this.Label1.Text = "This gallery was made using :\r\n\r\n";
            this.Label4.AutoSize = true;
            this.Label4.Font = new Font("Microsoft Sans Serif", 14.25f, FontStyle.Regular, GraphicsUnit.Point, 0);
            this.Label4.ForeColor = Color.FromArgb(64, 64, 64);
            this.Label4.Location = new Point(16, 33);
            this.Label4.Name = "Label4";
            this.Label4.Size = new Size(314, 24);
            this.Label4.TabIndex = 12;
            this.Label4.Text = " Free Grounds Flash Manager 2.0   .\r\n";
            this.AutoScaleDimensions = new SizeF(6f, 13f);
            this.AutoScaleMode = AutoScaleMode.Font;
            this.ClientSize = new Size(421, 116);
            this.Controls.Add(this.Label4);
            this.Controls.Add(this.Label3);
            this.Controls.Add(this.LinkLabel1);
            this.Controls.Add(this.Label2);
            this.Controls.Add(this.Label1);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "AboutBox2";
            this.Padding = new Padding(9);
            this.ShowInTaskbar = false;
            this.StartPosition = FormStartPosition.CenterScreen;
            this.Text = "About";
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        internal Label Label3
        {
            [DebuggerNonUserCode()]
            get
            {
                return this._Label3;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                this._Label3 = value;
            }
        }

        internal LinkLabel LinkLabel1
        {
            [DebuggerNonUserCode()]
            get
            {
                return this._LinkLabel1;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                // A new delegate for the same target and method compares equal to the one added
                // before, so -= removes the earlier subscription.
                LinkLabelLinkClickedEventHandler labelLinkClickedEventHandler = new LinkLabelLinkClickedEventHandler(this.LinkLabel1_LinkClicked);
                if (this._LinkLabel1 != null)
                    this._LinkLabel1.LinkClicked -= labelLinkClickedEventHandler;
                this._LinkLabel1 = value;
                // Assigning null leaves the handler detached, with no control subscribed.
                if (this._LinkLabel1 == null)
                    return;
                this._LinkLabel1.LinkClicked += labelLinkClickedEventHandler;
            }
        }

        internal Label Label2
        {
            [DebuggerNonUserCode()]
            get
            {
                return this._Label2;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                this._Label2 = value;
            }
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

        internal Label Label4
        {
            [DebuggerNonUserCode()]
            get
            {
                return this._Label4;
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            [DebuggerNonUserCode()]
            set
            {
                this._Label4 = value;
            }
        }

        private void LinkLabel1_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            // A temporary browser control is created only to reach its Document window. Its
            // DocumentText is set so there is a document whose window can open a new window.
            WebBrowser webBrowser = new WebBrowser();
            webBrowser.DocumentText = " ";
            webBrowser.Document.Window.OpenNew("http://flashmanager.example/", "");
            // The helper control is disposed right after OpenNew returns.
            webBrowser.Dispose();
        }
    }
}
