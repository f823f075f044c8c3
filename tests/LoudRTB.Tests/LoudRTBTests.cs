using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using TTSLib;
using Xunit;

namespace LoudRTB.Tests
{
    /// <summary>
    /// LoudRTB on a host form with the speech stand-in (AxTTS, AxInsertMarks), joined as the
    /// calculator's reader forms join it: the host hands the voice's bookmarks and stops back to
    /// the control. What it reads is taken from the stand-in's "TTS: " lines.
    /// </summary>
    public class LoudRTBTests : IDisposable
    {
        readonly Form host = new Form();
        readonly AxTTSLib.AxTTS tts = new AxTTSLib.AxTTS();
        readonly AxTTSLib.AxInsertMarks marks = new AxTTSLib.AxInsertMarks();
        readonly LoudRTB rtb = new LoudRTB();
        readonly StringWriter spoken = new StringWriter();
        readonly TextWriter oldOut = Console.Out;
        int bookmarks, stops;

        public LoudRTBTests()
        {
            host.Controls.Add(tts);
            host.Controls.Add(marks);
            host.Controls.Add(rtb);
            host.Show();
            Application.DoEvents();
            voice v = (voice)tts.Voices[1];
            v.Activate();
            rtb.MessageRefVoice = rtb.ReadingRefVoice = (RefereedVoice)v.Referee(2);
            rtb.InsertMarks = marks;
            rtb.ReadOnly = true;
            tts.BookMark += (s, e) => { bookmarks++; rtb.BookmarkEvent(e.markNum); };
            tts.SpeechStopped += (s, e) => { stops++; rtb.SpeechStoppedEvent((voice)e.voice); };
            Console.SetOut(spoken);
        }

        public void Dispose()
        {
            Console.SetOut(oldOut);
            host.Close();
            host.Dispose();
        }

        string[] Said()
        {
            for (int i = 0; i < 20; i++) { Application.DoEvents(); System.Threading.Thread.Sleep(10); }
            return spoken.ToString().Split('\n').Where(l => l.StartsWith("TTS: "))
                .Select(l => l.Substring(5).TrimEnd()).ToArray();
        }

        void Press(Keys key)
        {
            foreach (int msg in new[] { 0x100, 0x101 })
            {
                Message m = Message.Create(rtb.Handle, msg, (IntPtr)(int)key, IntPtr.Zero);
                rtb.WindowTarget.OnMessage(ref m);
            }
            Said();
        }

        /// <summary>Puts the text in the focused box, caret at its start, read by that unit.</summary>
        void Open(string text, LRTBReadingUnit unit)
        {
            rtb.Text = text;
            rtb.ReadingUnit = unit;
            rtb.Focus();
            rtb.SelectionStart = 0;
        }

        [Fact]
        public void ReadsBySentence_AndMovesForwardAndBackByUnit()
        {
            Open("Press F5 to read. Press F8 for the next sentence. Press F6 to go back.", LRTBReadingUnit.BySentence);
            Press(Keys.F7);
            Press(Keys.F8);
            Press(Keys.F8);
            Press(Keys.F6);
            Assert.Equal(new[] { "Press F5 to read.", "Press F8 for the next sentence.", "Press F6 to go back.",
                "Press F8 for the next sentence." }, Said());
            // The stop leaves the caret one word before the last bookmark reached, the one just past
            // the sentence: on "sentence." at 40.
            Assert.Equal(40, rtb.SelectionStart);
            Assert.True(bookmarks > 0);
            Assert.Equal(4, stops);
        }

        [Fact]
        public void ReadsByParagraph_OneParagraphALine()
        {
            Open("First part.\nSecond part.\nThird part.", LRTBReadingUnit.ByParagraph);
            Press(Keys.F5);
            rtb.SelectionStart = 0;
            // Ctrl+Down says the next paragraph and the box moves the caret there, so F8 reads the third.
            Press(Keys.Control | Keys.Down);
            Press(Keys.F8);
            // At a paragraph's start Ctrl+Up says the one before; inside one, that paragraph.
            rtb.SelectionStart = 25;
            Press(Keys.Control | Keys.Up);
            rtb.SelectionStart = 15;
            Press(Keys.Control | Keys.Up);
            Assert.Equal(new[] { "First part.", "Second part.", "Third part.", "Second part.", "Second part." }, Said());
        }

        [Fact]
        public void ReadsBySentence_OverAnEmptyLine()
        {
            Open("Line one.\n\nLine three.", LRTBReadingUnit.BySentence);
            Press(Keys.F7);
            Press(Keys.F8);
            Press(Keys.F8);
            Assert.Equal(new[] { "Line one.", "Line three." }, Said());
            // With no marker given, the reading keys still move the caret and read nothing.
            rtb.InsertMarks = null;
            rtb.SelectionStart = 0;
            Press(Keys.F8);
            Assert.Equal(11, rtb.SelectionStart);
            Assert.Equal(2, Said().Length);
        }

        [Fact]
        public void ReadsABoldWordWithEmphasis()
        {
            Open("Read the bold word now.", LRTBReadingUnit.BySentence);
            rtb.Select(9, 4);
            rtb.SelectionFont = new System.Drawing.Font(rtb.Font, System.Drawing.FontStyle.Bold);
            rtb.Select(0, 0);
            rtb.SpeakwithEmphasis = true;
            Heard heard = new Heard();
            rtb.ReadingRefVoice = heard;
            Press(Keys.F7);
            Assert.Contains("\\emp=1\\ bold \\mrk=14\\ \\emp=0\\ word", heard.Text);
        }

        /// <summary>A reading voice that keeps what it is given to speak.</summary>
        class Heard : RefereedVoice
        {
            public string Text = "";
            public void Speak(string text) { Text += text; }
            public void Queue(string text) { Text += text; }
            public void SetExtraNotifySinks(object notifySink, object bufNotifySink) { }
            public void ShutUpAll() { }
            public void ShutUp() { }
            public bool IsSpeaking() { return false; }
            public object voice { get { return null; } }
        }

        [Fact]
        public void SpellsTheWordAtTheCaret_PlainAndPhonetic()
        {
            rtb.Text = "Mr. Smith";
            rtb.Focus();
            rtb.SelectionStart = 0;
            Press(Keys.Control | Keys.L);
            Press(Keys.Control | Keys.Shift | Keys.L);
            Assert.Equal(new[] { "Cap M r period", "Cap Mike Romeo period" }, Said());
        }
    }
}
