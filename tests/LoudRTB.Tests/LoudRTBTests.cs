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

        [Fact]
        public void ReadsBySentence_AndMovesForwardAndBackByUnit()
        {
            rtb.Text = "Press F5 to read. Press F8 for the next sentence. Press F6 to go back.";
            rtb.ReadingUnit = LRTBReadingUnit.BySentence;
            rtb.Focus();
            rtb.SelectionStart = 0;
            Press(Keys.F7);
            Press(Keys.F8);
            Press(Keys.F8);
            Press(Keys.F6);
            Assert.Equal(new[] { "Press F5 to read.", "Press F8 for the next sentence.", "Press F6 to go back.",
                "Press F8 for the next sentence." }, Said());
            // The stop leaves the caret one word before the last bookmark reached ("sentence." at 40).
            Assert.Equal(35, rtb.SelectionStart);
            Assert.True(bookmarks > 0);
            Assert.Equal(4, stops);
        }
    }
}
