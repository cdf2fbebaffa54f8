namespace WindowsApplication1.My
{
    using Microsoft.VisualBasic;
    using Microsoft.VisualBasic.ApplicationServices;
    using Microsoft.VisualBasic.Devices;

    /// <summary>
    /// The My objects the forms call: the program's folder, the file system, and the default
    /// instances of the about boxes, made again once closed.
    /// </summary>
    [HideModuleName]
    internal static class MyProject
    {
        private static readonly ApplicationBase application = new ApplicationBase();
        private static readonly Computer computer = new Computer();
        private static readonly MyForms forms = new MyForms();

        internal static ApplicationBase Application { get { return application; } }
        internal static Computer Computer { get { return computer; } }
        internal static MyForms Forms { get { return forms; } }

        internal sealed class MyForms
        {
            private AboutBox1 aboutBox1;
            private AboutBox2 aboutBox2;

            public AboutBox1 AboutBox1
            {
                get
                {
                    if (aboutBox1 == null || aboutBox1.IsDisposed) aboutBox1 = new AboutBox1();
                    return aboutBox1;
                }
            }

            public AboutBox2 AboutBox2
            {
                get
                {
                    if (aboutBox2 == null || aboutBox2.IsDisposed) aboutBox2 = new AboutBox2();
                    return aboutBox2;
                }
            }
        }
    }
}
