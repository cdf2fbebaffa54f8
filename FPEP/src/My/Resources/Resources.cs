/*
 * Gives the program one static place to keep a ResourceManager for its resources, read and
 * replaced through a single property.
 */
namespace WindowsApplication1.My.Resources
{
    using Microsoft.VisualBasic;
    using Microsoft.VisualBasic.CompilerServices;
    using System.CodeDom.Compiler;
    using System.Diagnostics;
    using System.Globalization;
    using System.Resources;
    using System.Runtime.CompilerServices;

    [StandardModule, HideModuleName, DebuggerNonUserCode, GeneratedCode("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0")]
    internal sealed class Resources
    {
        private static System.Globalization.CultureInfo resourceCulture;
        private static System.Resources.ResourceManager resourceMan;

        /// <summary>
        /// The getter creates nothing, so callers see whatever was last assigned, or null before
        /// any assignment.
        /// </summary>
        internal static System.Resources.ResourceManager ResourceManager
        {
            get
            {
                return resourceMan;
            }
            set
            {
                resourceMan = value;
            }
        }
    }
}
