using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using BrainStormer;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace BrainStormer.Tests
{
    /// <summary>A form holding a Diagram, as a program would host it.</summary>
    public class HostForm : Form
    {
        public Diagram Dgm = new Diagram();
        public ConceptMap Cache = new ConceptMap();

        public HostForm(ConceptMap cm)
        {
            Width = 800; Height = 600;
            Dgm.Dock = DockStyle.Fill;
            Dgm.CMCacheRequest += delegate (out ConceptMap c) { c = Cache; };
            Controls.Add(Dgm);
            Show();
            Dgm.conceptMap = cm;
            Application.DoEvents();
        }

        public List<dgmNode> Nodes { get { return Dgm.Controls.OfType<dgmNode>().ToList(); } }
        public dgmNode Node(string caption) { return Nodes.First(n => n.RTB.Text == caption); }

        /// <summary>Calls a control's protected On* method, as the window would on input.</summary>
        public static void Raise(Control c, string on, EventArgs e)
        {
            c.GetType().GetMethod(on, BindingFlags.NonPublic | BindingFlags.Instance, null, new[] { e.GetType() }, null)
                .Invoke(c, new object[] { e });
            Application.DoEvents();
        }

        public static void Click(Control c) { Raise(c, "OnMouseClick", new MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)); }
        public static void Key(Control c, Keys k) { Raise(c, "OnKeyDown", new KeyEventArgs(k)); }

        public static ConceptMap TwoNodeMap()
        {
            ConceptMap cm = new ConceptMap();
            ConceptNode a = new ConceptNode(); a.Caption = "Alpha";
            ConceptNode b = new ConceptNode(); b.Caption = "Beta";
            cm.AddConcept(a); cm.AddConcept(b);
            bool tree;
            cm.LinkConcepts(a, b, out tree);
            return cm;
        }
    }

    public class DiagramTests
    {
        static void Drop(Diagram d, string text)
        {
            HostForm.Raise(d, "OnDragDrop", new DragEventArgs(new DataObject(DataFormats.Text, text), 0, 10, 10,
                DragDropEffects.Copy, DragDropEffects.Copy));
        }

        [Fact]
        public void AddLinkUnlinkAndDeleteConcepts()
        {
            using (HostForm f = new HostForm(new ConceptMap()))
            {
                Drop(f.Dgm, "Big idea\r\nmore detail here");
                Drop(f.Dgm, "Second");
                ConceptMap cm = f.Dgm.conceptMap;
                Assert.Equal(2, cm.Nodes.Count);
                Assert.Equal("Big idea", cm.Nodes[0].Caption);
                Assert.Equal("more detail here", cm.Nodes[0].Note.Text);
                Assert.Null(cm.Nodes[1].Note);

                // Select the first node, Ctrl+| starts a link, a click on the second ends it.
                dgmNode first = f.Node("Big idea"), second = f.Node("Second");
                HostForm.Click(first);
                Assert.True(first.Selected);
                HostForm.Key(first, Keys.Control | Keys.OemPipe);
                Assert.True(f.Dgm.LinkState);
                HostForm.Click(second);
                Assert.False(f.Dgm.LinkState);
                Assert.True(cm.Nodes[0].IsParentOf(cm.Nodes[1]));
                Assert.Single(f.Dgm.Controls.OfType<dgmLink>());

                // Delete on the selected link unlinks.
                dgmLink link = f.Dgm.Controls.OfType<dgmLink>().Single();
                link.Selected = true;
                Assert.True(f.Dgm.LinkSelected);
                HostForm.Key(link, Keys.Delete);
                Assert.False(cm.Nodes[0].IsParentOf(cm.Nodes[1]));
                Assert.Empty(cm.Nodes[1].Parents);

                // Delete on a selected node removes it from the map.
                HostForm.Click(second);
                HostForm.Key(second, Keys.Delete);
                Assert.Single(cm.Nodes);
                Assert.Single(f.Nodes);
            }
        }

        [Fact]
        public void UndoRestoresDeletedNodeAndCacheCutsCopiesPastes()
        {
            using (HostForm f = new HostForm(HostForm.TwoNodeMap()))
            {
                dgmNode beta = f.Node("Beta");
                HostForm.Click(beta);
                HostForm.Key(beta, Keys.Delete);
                Assert.Single(f.Dgm.conceptMap.Nodes);

                HostForm.Key(f.Node("Alpha"), Keys.Control | Keys.Z);
                ConceptMap cm = f.Dgm.conceptMap;
                Assert.Equal(2, cm.Nodes.Count);
                Assert.True(cm.Nodes[0].IsParentOf(cm.Nodes[1]));
                Assert.Equal(2, f.Nodes.Count);

                dgmNode alpha = f.Node("Alpha");
                HostForm.Click(alpha);
                HostForm.Key(alpha, Keys.Control | Keys.C);
                Assert.Equal("Alpha", f.Cache.Nodes.Single().Caption);
                Assert.Equal(2, cm.Nodes.Count);

                beta = f.Node("Beta");
                HostForm.Click(beta);
                HostForm.Key(beta, Keys.Control | Keys.X);
                Assert.Equal("Beta", f.Cache.Nodes.Single().Caption);
                Assert.Single(cm.Nodes);

                // A click on the empty canvas clears the selection; Ctrl+V there adds the cached node.
                HostForm.Click(f.Dgm);
                HostForm.Key(f.Dgm, Keys.Control | Keys.V);
                Assert.Equal(new[] { "Alpha", "Beta" }, cm.Nodes.Select(n => n.Caption));
                Assert.Equal(2, f.Nodes.Count);
            }
        }

        [Fact]
        public void SelectEditCaptionToggleNoteAndSubtree()
        {
            using (HostForm f = new HostForm(HostForm.TwoNodeMap()))
            {
                int left = 0, caretMoves = 0;
                f.Dgm.RTBLeave += delegate { left++; };
                f.Dgm.RTBCaretMove += delegate (RichTextBox rtb) { caretMoves++; };
                dgmNode alpha = f.Node("Alpha");
                ConceptNode cn = alpha.Node;
                HostForm.Click(alpha);
                Assert.True(alpha.Selected);
                Assert.Equal(1, f.Dgm.SelectionCount());

                // A key typed on the selected caption starts editing in place; Escape applies it.
                HostForm.Raise(alpha.RTB, "OnKeyPress", new KeyPressEventArgs('!'));
                Assert.True(alpha.EditInProgress);
                Assert.True(caretMoves > 0);
                HostForm.Raise(alpha.RTB, "OnKeyDown", new KeyEventArgs(Keys.Escape));
                Assert.False(alpha.EditInProgress);
                Assert.Equal(1, left);
                Assert.Contains("Alpha!", cn.Caption);

                HostForm.Key(alpha, Keys.Control | Keys.T);
                dgmNote note = f.Dgm.Controls.OfType<dgmNote>().Single();
                Assert.Same(note, alpha.GetOpenNote);
                Assert.True(cn.Note.IsOpen);
                // Entering the note's text selects its node again; typing there adds no node.
                HostForm.Click(f.Node("Beta"));
                Assert.False(alpha.Selected);
                note.RTB.Focus();
                Application.DoEvents();
                Assert.True(alpha.Selected);
                HostForm.Raise(note.RTB, "OnKeyPress", new KeyPressEventArgs('x'));
                Assert.Equal(2, f.Dgm.conceptMap.Nodes.Count);
                note.RTB.Text = "a note";
                HostForm.Raise(note.RTB, "OnKeyDown", new KeyEventArgs(Keys.Escape));
                Assert.Empty(f.Dgm.Controls.OfType<dgmNote>());
                Assert.False(cn.Note.IsOpen);
                Assert.Contains("a note", cn.Note.RTFText);

                dgmNode beta = f.Node("Beta");
                HostForm.Key(alpha, Keys.Control | Keys.H);
                Assert.True(alpha.SubtreeHidden());
                Assert.False(beta.Visible);
                HostForm.Key(alpha, Keys.Control | Keys.H);
                Assert.True(beta.Visible);
            }
        }

        [Fact]
        public void ArrangeAndZoomLayOutNodes()
        {
            ConceptMap cm = HostForm.TwoNodeMap();
            ConceptNode gamma = new ConceptNode(); gamma.Caption = "Gamma";
            cm.AddConcept(gamma);
            bool tree;
            cm.LinkConcepts(cm.Nodes[0], gamma, out tree);
            foreach (ConceptNode cn in cm.Nodes) { cn.HasPosition = true; cn.Left = 400; cn.Top = 300; }
            using (HostForm f = new HostForm(cm))
            {
                float zoom = 1.0f;
                f.Dgm.ExternalRequest += delegate (dgmExtActRequest r) { if (r == dgmExtActRequest.ZoomIn) f.Dgm.Zoom = zoom *= 1.5f; };
                HostForm.Key(f.Node("Alpha"), Keys.Control | Keys.D7);
                cm = f.Dgm.conceptMap;
                // Children side by side in the second row, the parent centred over them in the first.
                Assert.Equal(new Rectangle(0, 104, 180, 74), cm.Nodes[1].Bounds);
                Assert.Equal(new Rectangle(185, 104, 180, 74), cm.Nodes[2].Bounds);
                Assert.Equal(new Rectangle(92, 15, 180, 74), cm.Nodes[0].Bounds);

                HostForm.Key(f.Node("Alpha"), Keys.Control | Keys.Oemplus);
                Assert.Equal(1.5f, f.Dgm.Zoom);
                Assert.Equal(new Rectangle(138, 22, 270, 111), f.Node("Alpha").Bounds);
                Assert.Equal(new Rectangle(277, 156, 270, 111), f.Node("Gamma").Bounds);
            }
        }

        [Fact]
        public void WrittenMapReadsBack()
        {
            ConceptMap cm = HostForm.TwoNodeMap();
            ConceptNode gamma = new ConceptNode(NodeShape.Diamond, Color.Red, Color.Blue, Color.Green, 120, 60, new Font("arial", 12));
            gamma.Caption = "Gamma <&> \"q\"";
            gamma.HasPosition = true; gamma.Left = 30; gamma.Top = 40;
            gamma.Note = new ConceptNote();
            gamma.Note.RTFText = @"{\rtf1 note text}"; gamma.Note.Width = 200; gamma.Note.Height = 90;
            cm.AddConcept(gamma);
            bool tree;
            cm.LinkConcepts(cm.Nodes[1], gamma, out tree);
            cm.LinkConcepts(cm.Nodes[0], gamma, out tree); // a second parent: a cross link
            cm.BackColorInt = Color.Yellow.ToArgb();

            MemoryStream ms = new MemoryStream();
            StreamWriter sw = new StreamWriter(ms);
            cm.WriteXML(sw);
            sw.Flush();
            ms.Position = 0;
            ConceptMap back = new ConceptMap(new StreamReader(ms));

            Assert.Equal(Color.Yellow.ToArgb(), back.BackColorInt);
            Assert.Equal(new[] { "Alpha", "Beta", "Gamma <&> \"q\"" }, back.Nodes.Select(n => n.Caption));
            ConceptNode g = back.Nodes[2];
            Assert.Equal(NodeShape.Diamond, g.Shape);
            Assert.Equal(Color.Red.ToArgb(), g.FillColor.ToArgb());
            Assert.Equal(Color.Blue.ToArgb(), g.EdgeColor.ToArgb());
            Assert.Equal(new Rectangle(30, 40, 120, 60), g.Bounds);
            Assert.True(g.HasPosition);
            Assert.Equal(@"{\rtf1 note text}", g.Note.RTFText);
            Assert.Equal(200, g.Note.Width);
            Assert.True(g.Note.IsOpen);
            Assert.True(back.Nodes[0].IsParentOf(back.Nodes[1]));
            Assert.True(back.Nodes[1].IsParentOf(g));
            Assert.True(back.Nodes[0].IsParentOf(g));
            Assert.Same(back.Nodes[1], g.GetTreeParent());

            // The map read back opens in the diagram with its links and its open note.
            using (HostForm f = new HostForm(back))
            {
                Assert.Equal(3, f.Nodes.Count);
                Assert.Equal(3, f.Dgm.Controls.OfType<dgmLink>().Count());
                Assert.Single(f.Dgm.Controls.OfType<dgmNote>());
            }
        }

        [Fact]
        public void ReadsNodeAloudMovingTheHighlight()
        {
            ConceptMap cm = new ConceptMap();
            ConceptNode cn = new ConceptNode(); cn.Caption = "one two three";
            cm.AddConcept(cn);
            using (HostForm f = new HostForm(cm))
            {
                AxTTSLib.AxTTS tts = new AxTTSLib.AxTTS();
                f.Controls.Add(tts);
                TTSLib.voice v = (TTSLib.voice)tts.Voices[1];
                f.Dgm.ReadingRef = (TTSLib.RefereedVoice)v.Referee(0);
                f.Dgm.InsertMarks = new AxTTSLib.AxInsertMarks();
                tts.BookMark += delegate (object s, AxTTSLib._DTTSEvents_BookMarkEvent e) { f.Dgm.BookmarkEvent(e.markNum); };
                tts.SpeechStopped += delegate { f.Dgm.SpeechStoppedEvent(); };
                List<string> words = new List<string>();
                List<int> highlightStarts = new List<int>();
                dgmNode dn = f.Node("one two three");
                RichTextBox rtb = dn.RTB;
                f.Dgm.HighlightWord += delegate (string w)
                {
                    words.Add(w);
                    highlightStarts.Add(Enumerable.Range(0, rtb.TextLength).Where(i => { rtb.Select(i, 1); return rtb.SelectionColor == dn.TextHighlightColor; }).DefaultIfEmpty(-1).First());
                };

                TextWriter stdout = Console.Out;
                StringWriter spoken = new StringWriter();
                Console.SetOut(spoken);
                try
                {
                    f.Dgm.ReadFromCurrentNode();
                    for (int i = 0; i < 200 && f.Dgm.IsReading(); i++)
                    {
                        Application.DoEvents();
                        System.Threading.Thread.Sleep(10);
                    }
                    Application.DoEvents();
                }
                finally { Console.SetOut(stdout); }

                Assert.Contains("TTS: one two three", spoken.ToString());
                // The bookmark just past the text comes after "three", before the stop clears the highlight.
                Assert.Equal(new[] { "one", "two", "three" }, words.Take(3));
                Assert.Equal(new[] { 0, 4, 8 }, highlightStarts.Take(3));
                Assert.Equal("", words.Last());
                Assert.Equal(-1, highlightStarts.Last());
            }
        }

        [Fact]
        public void PrintsFitToPage()
        {
            using (HostForm f = new HostForm(HostForm.TwoNodeMap()))
            {
                // No printer is installed here, so the page is printed as PrintDocument would print
                // it: the diagram's PrintPage handler draws onto a page-sized bitmap.
                System.Drawing.Printing.PrintDocument pd = new System.Drawing.Printing.PrintDocument();
                f.Dgm.PrintDiagram(pd, DgmPrintOrientation.Portrait, true);
                Bitmap page = new Bitmap(850, 1100);
                System.Drawing.Printing.PrintPageEventArgs e = new System.Drawing.Printing.PrintPageEventArgs(
                    Graphics.FromImage(page), new Rectangle(100, 100, 650, 900), new Rectangle(0, 0, 850, 1100), pd.DefaultPageSettings);
                f.Dgm.PrintDgmPage(pd, e);
                Assert.False(e.HasMorePages);
                Color fill = f.Dgm.conceptMap.Nodes[0].FillColor;
                Assert.Equal(fill.ToArgb(), page.GetPixel(106 + f.Dgm.conceptMap.Nodes[0].OpticalXMid, 106 + f.Dgm.conceptMap.Nodes[0].Top + 5).ToArgb());
            }
        }

        [Fact]
        public void PrintsInLandscapeOnTilesFromTheOrigin()
        {
            ConceptMap cm = HostForm.TwoNodeMap();
            cm.Nodes[0].Left = 600;
            cm.Nodes[1].Left = 800;
            foreach (ConceptNode cn in cm.Nodes) { cn.HasPosition = true; cn.Top = 300; }
            using (HostForm f = new HostForm(cm))
            {
                System.Drawing.Printing.PrintDocument pd = new System.Drawing.Printing.PrintDocument();
                f.Dgm.PrintDiagram(pd, DgmPrintOrientation.Landscape, false);
                Assert.True(pd.DefaultPageSettings.Landscape);
                // Tiles start at the origin, so nodes from x 600 to 980 need a second 650-wide page.
                int pages = 0;
                System.Drawing.Printing.PrintPageEventArgs e;
                do
                {
                    e = new System.Drawing.Printing.PrintPageEventArgs(Graphics.FromImage(new Bitmap(850, 1100)),
                        new Rectangle(100, 100, 650, 900), new Rectangle(0, 0, 850, 1100), pd.DefaultPageSettings);
                    f.Dgm.PrintDgmPage(pd, e);
                    pages++;
                } while (e.HasMorePages && pages < 10);
                Assert.Equal(2, pages);
            }
        }
    }
}
