// Stands in for the InsertMarks ActiveX control's wrapper (AxTTSLib.AxInsertMarks): a plain Windows Forms
// control that puts a bookmark \mrk=N\ before every word of Ctltext but the first, N being the word's offset
// in the text plus FirstMark, so that a voice reports each word's place as it reaches it, and one after the
// last word, N being the offset just past the text (FirstMark plus its length). A run of one
// repeated punctuation character longer than RepeatLimit (when above 0) is cut to RepeatLimit characters.
using System.ComponentModel;
using System.Text;
using System.Windows.Forms;

namespace AxTTSLib
{
    public class AxInsertMarks : Control, ISupportInitialize
    {
        public string Ctltext { get; set; } = "";
        public int RepeatLimit { get; set; }
        public int FirstMark { get; set; }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public string MarkedText
        {
            get
            {
                string text = Ctltext ?? "";
                var sb = new StringBuilder(text.Length * 2);
                bool firstWord = true;
                for (int i = 0; i < text.Length; i++)
                {
                    char c = text[i];
                    bool wordStart = !char.IsWhiteSpace(c) && (i == 0 || char.IsWhiteSpace(text[i - 1]));
                    if (wordStart)
                    {
                        if (!firstWord)
                            sb.Append("\\mrk=").Append(FirstMark + i).Append("\\ ");
                        firstWord = false;
                    }
                    if (RepeatLimit > 0 && (char.IsPunctuation(c) || char.IsSymbol(c)))
                    {
                        int run = 1;
                        while (run <= RepeatLimit && i - run >= 0 && text[i - run] == c) run++;
                        if (run > RepeatLimit) continue;
                    }
                    sb.Append(c);
                }
                if (!firstWord)
                    sb.Append(" \\mrk=").Append(FirstMark + text.Length).Append("\\");
                return sb.ToString();
            }
        }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public AxHost.State OcxState { get; set; }

        public void BeginInit() { }
        public void EndInit() { }
    }
}
