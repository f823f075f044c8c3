using System;
using System.Collections.Generic;
using System.Text;
using System.Drawing;
using System.IO;
using System.Xml;

namespace BrainStormer
{
    /// <summary>
    /// Static helpers for word scanning, RTF cleanup and XML output. The XML id state is static and
    /// shared, so only one map export may run at a time.
    /// </summary>
    public class CMUtil
    {
        /// <summary>
        /// Get the number of words in a string, but don't count past MaxCount.
        /// </summary>
        /// <param name="inStr"></param>
        /// <param name="MaxCount"></param>
        /// <returns></returns>
        public static int GetWordCount(string inStr, int MaxCount)
        {
            // The scan stops as soon as MaxCount words are seen, so the result is never above
            // MaxCount unless MaxCount is zero or negative, where it is 1 for any text with a
            // word.
            int wordcount = 0;
            int start, end;
            int next;

            // Each pass resumes at the whitespace that ended the previous word; GetNextWord skips
            // it and fails at the end of the string.
            for(int idxStart = 0; GetNextWord(inStr, idxStart, out start, out end, out next); idxStart = next)
            {
                ++wordcount;
                if (wordcount >= MaxCount)
                    break; 
            }

            return wordcount;
        }

        /// <summary>
        /// Given an index of a character, find the index of the beginning of the 
        /// nearest word.  If that character is a space, search forward for a word
        /// start.  If its within a word, search back.
        /// </summary>
        /// <returns></returns>
        public static int GetWordStart(string inStr, int idxStart)
        {
            // An empty string gives len 0 and idxStart is pinned to 0, so the first loop does not
            // run and the method returns -1.
            int len = inStr.Length;

            if (idxStart >= len)
                idxStart = len - 1;
            if (idxStart < 0)
                idxStart = 0;

            int idx;

            // '\n' is not treated as a gap here, unlike the other scans, so a newline counts as
            // the start of a word in this forward search.
            for (idx = idxStart; idx < len; ++idx)
            {
                char c = inStr[idx];
                if (
                    c != ' ' &&
                    c != '\u3000' &&
                    c != '\t' &&
                    c != '\r' &&
                    c != '\f'
                    )
                    break;
            }

            // Nothing but whitespace was found to the end, so fall back to searching backward from
            // the clamped start for the last word before it.
            if (idx >= len)
            {
                idx = idxStart;
                if (idx < len)
                {
                    for (; idx >= 0; --idx)
                    {
                        char c = inStr[idx];
                        if (
                            c != ' ' &&
                            c != '\u3000' &&
                            c != '\t' &&
                            c != '\r' &&
                            c != '\f'
                            )
                            break;
                    }
                }
                // The backward search also found nothing, so there is no word anywhere in reach.
                if (idx < 0 || idx >= len)
                    return -1;
            }

            // The word found is at or before the start, meaning we may be inside it, so back up to
            // just after the preceding whitespace. A word found after the start is already at its
            // beginning.
            if (idx <= idxStart)
            {
                for (; idx >= 0; --idx)
                {
                    char c = inStr[idx];
                    if (
                        c == ' ' ||
                        c == '\u3000' ||
                        c == '\t' ||
                        c == '\n' ||
                        c == '\r' ||
                        c == '\f'
                        )
                        break;
                }
                // The loop stops on the gap or at -1, so one step forward lands on the first
                // letter. For "ab cd" with idxStart 4 it stops at 2 and returns 3.
                ++idx;
            }

            return idx;
        }

        /// <summary>
        /// given a string and an index into it, find the next word
        /// and return the loc of start and end.
        /// </summary>
        /// <param name="inStr"></param>
        /// <param name="idxStWrd"></param>
        /// <param name="idxNdWrd"></param>
        /// <param name="idxNext"></param>
        /// <returns></returns>
        public static bool GetNextWord(string inStr, int idxStart, out int idxStWrd, out int idxNdWrd, out int idxNext)
        {
            // you can't start at the end.
            idxStWrd = idxNdWrd = -1;
            // idxNext ends one past the word, on the ending whitespace or at Len, which is where
            // the caller resumes.
            idxNext = idxStart;
            int Len = inStr.Length;
            if (idxStart < 0 || idxStart >= Len)
                return false;

            for (; idxNext < Len; ++idxNext)
            {
                char c = inStr[idxNext];
                if (
                    c == ' ' ||
                    c == '\u3000' ||
                    c == '\t' ||
                    c == '\n' ||
                    c == '\r' ||
                    c == '\f'
                    )
                {
                    // whitespace char, and we have word, break out.
                    if (idxStWrd != -1)
                    {
                        // The end index is inclusive: for "ab cd" from 0 this gives start 0, end
                        // 1, next 2.
                        idxNdWrd = idxNext-1;
                        break;
                    }
                }
                else
                {
                    if (idxStWrd == -1)
                        idxStWrd = idxNext;
                }
            }

            // Only whitespace remained after idxStart.
            if (idxStWrd == -1)
                return false;

            // if we got a word, and it goes to the end, make end return the end.
            if (idxNdWrd == -1)
                idxNdWrd = idxNext - 1;

            return true;
        }

        /// <summary>
        /// this function returns a version of the RTF with no highlights.  We don't
        /// really need to unhighlight our notes.
        /// </summary>
        public static string ClearRTFHighlights(string inRTF)
        {
            // A null input yields an empty string rather than throwing.
            if (inRTF == null)
                return "";

            StringBuilder sb = new StringBuilder(inRTF.Length);

            int idxClearFrom = 0;
            for (; ; )
            {
                // The match is case-insensitive, so "\Highlight3" is removed as well as
                // "\highlight3".
                int idx = inRTF.IndexOf(@"\highlight", idxClearFrom, StringComparison.CurrentCultureIgnoreCase);
                if (idx < 0)
                    break;

                sb.Append(inRTF.Substring(idxClearFrom, idx - idxClearFrom));

                // 10 is the length of "\highlight"; after it the control word's digits and any
                // spaces after them are skipped, so "\highlight2 text" keeps only "text".
                idxClearFrom = idx + 10;

                for (; idxClearFrom < inRTF.Length && inRTF[idxClearFrom] >= '0' && inRTF[idxClearFrom] <= '9'; ++idxClearFrom);
                for (; idxClearFrom < inRTF.Length && inRTF[idxClearFrom] == ' '; ++idxClearFrom);
            }

            // Copies the text after the last control word; with no match at all this copies the
            // whole input.
            if (idxClearFrom < inRTF.Length)
                sb.Append(inRTF.Substring(idxClearFrom));

            return sb.ToString();
        }

        /// <summary>
        /// Ids count from 1 in the order objects are first seen after XMLReset, so the same node
        /// always gets the same id within one export.
        /// </summary>
        static int XMLObjectId;
        static Dictionary<object, int> seen = null;
        public static void XMLReset()
        {
            XMLObjectId = 0;
            if (seen == null)
                seen = new Dictionary<object, int>();
            else
                seen.Clear();
        }

        /// <summary>
        /// XMLReset must be called first; until then seen is null and this throws.
        /// </summary>
        public static int XMLObjectIdFor(object o)
        {
            int id;
            if (!seen.TryGetValue(o, out id))
            {
                id = ++XMLObjectId;
                seen.Add(o, id);
            }

            return id;
        }

        /// <summary>
        /// Convert a 32 bit GDI ARGB color int to the HTML Equivalent.
        /// </summary>
        /// <param name="argb"></param>
        /// <returns></returns>
        public static string ColorIntToHTMLHexString(int argb)
        {
            // The output is #AARRGGBB with alpha first, unlike the usual #RRGGBB; opaque white
            // gives "#FFFFFFFF".
            int iA, iR, iG, iB;

            iA = (argb >> 24) & 0xFF;
            iR = (argb >> 16) & 0xFF;
            iG = (argb >> 8) & 0xFF;
            iB = (argb >> 0) & 0xFF;

            return String.Format("#{0}{1}{2}{3}", 
                iA.ToString("X2"),
                iR.ToString("X2"),
                iG.ToString("X2"),
                iB.ToString("X2"));
        }

        public static string ColorToString(Color c)
        {
            return ColorIntToHTMLHexString(c.ToArgb());
        }
        public static string boolToString(bool b)
        {
            return (b) ? "1" : "0";
        }
        public static string ShapeToString(NodeShape s)
        {
            // The names are picked by the enum's numeric value, so they must stay in the order of
            // NodeShape's members starting at 0; any other value throws IndexOutOfRangeException.
            return new string[] { "oval", "rectangle", "roundedrect", "diamond" }[(int)s];
        }

        public static NodeShape StringToShape(string s)
        {
            return (NodeShape)Array.IndexOf(new string[] { "oval", "rectangle", "roundedrect", "diamond" }, s);
        }

        /// <summary>
        /// Reads back the #AARRGGBB form that ColorIntToHTMLHexString writes.
        /// </summary>
        public static int HTMLHexStringToColorInt(string s)
        {
            return Convert.ToInt32(s.Substring(1), 16);
        }

        public static void WriteXMLEscapedText(StreamWriter sw, string txt, string tag, bool optional)
        {
            // With optional set, a null or empty value writes nothing; otherwise the element is
            // written even when empty.
            if (!optional || (txt != null && txt.Length > 0))
            {
                XmlWriterSettings s = new XmlWriterSettings();
                // Fragment level lets the writer emit bare escaped text with no document root or
                // declaration.
                s.ConformanceLevel = ConformanceLevel.Fragment;
                StringBuilder sb = new StringBuilder();
                using (XmlWriter xw = XmlWriter.Create(sb, s))
                {
                    xw.WriteString(txt);
                }

                string escText = sb.ToString();

                // Written at three tabs, the depth used inside a node's child element.
                sw.WriteLine("\t\t\t<{0}>{1}</{0}>", tag, escText, tag);
            }
        }

    }
}
