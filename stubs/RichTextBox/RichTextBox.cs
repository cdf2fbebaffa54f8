// Stand-in for System.Windows.Forms.RichTextBox as the programs use it: an off-screen text buffer
// cut with Find and SelectedText. Mono's RichTextBox.Find returns the index but never selects
// the text it finds (seen), so the given lines resolve to this class, compiled into the part
// under the same full name. Find selects what it finds, ignoring case unless MatchCase is set.
namespace System.Windows.Forms
{
    public class RichTextBox
    {
        private string content = "";
        private int start, length;

        public string Text
        {
            get { return content; }
            set { content = value ?? ""; start = 0; length = 0; }
        }

        public int TextLength { get { return content.Length; } }

        public int SelectionStart
        {
            get { return start; }
            set
            {
                if (value < 0) throw new ArgumentOutOfRangeException("SelectionStart");
                start = Math.Min(value, content.Length);
                length = Math.Min(length, content.Length - start);
            }
        }

        public int SelectionLength
        {
            get { return length; }
            set
            {
                if (value < 0) throw new ArgumentOutOfRangeException("SelectionLength");
                length = Math.Min(value, content.Length - start);
            }
        }

        public string SelectedText
        {
            get { return content.Substring(start, length); }
            set { content = content.Remove(start, length).Insert(start, value); start += value.Length; length = 0; }
        }

        public int Find(string str, RichTextBoxFinds options = RichTextBoxFinds.None) { return Find(str, 0, options); }

        public int Find(string str, int startAt, RichTextBoxFinds options)
        {
            int found = content.IndexOf(str, startAt, (options & RichTextBoxFinds.MatchCase) != 0 ? StringComparison.Ordinal : StringComparison.OrdinalIgnoreCase);
            if (found >= 0) { start = found; length = str.Length; }
            return found;
        }
    }
}
