/*
 * Extends RichTextBox into a control that speaks its own text through up to two RefereedVoice
 * objects. It reads blocks of text aloud with word-by-word highlighting, echoes typed characters
 * or words, announces caret moves, clipboard keys and selection changes, and spells words. Key
 * events go to the public Do methods and the private Report methods; nearly all of them find text
 * by moving the selection with GetDelimitedText, then put the user's selection back inside a
 * LockDisplay and UnlockDisplay pair. Reading runs from DoStartOrStopReading through
 * GetNextReadingBlock to StartReading, which marks the text with _InsertMarks before speaking,
 * while BookmarkEvent and SpeechStoppedEvent take bookmark positions and the end of speech from
 * outside the control. Sorted stop points limit how far a block runs and pick the reading-voice
 * language through IVoiceLangCheck, and the reading flags, last bookmark, highlighted range and
 * display lock count are state shared across calls.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Text;
using System.Windows.Forms;
using System.Media;
using TTSLib;
using AxTTSLib;

namespace LoudRTB
{
    public class LoudRTB : System.Windows.Forms.RichTextBox
    {
        #region fields

        /// <summary>
        /// Voice for announcements: SayMessage and DoHelp speak only through it. Reading, echo and
        /// spelling also fall back to it whenever _ReadingRefVoice is null.
        /// </summary>
        RefereedVoice _MessageRefVoice = null;
        /// <summary>
        /// Preferred voice for reading, echo and spelling. Whenever it is set, CheckReadingVoice
        /// runs before each Speak so the stop-point code at the caret can adjust it, and IsReading
        /// consults this voice alone.
        /// </summary>
        RefereedVoice _ReadingRefVoice = null;
        /// <summary>
        /// Turns plain text into marked text for reading, and StartReading does nothing without it.
        /// Its MarkedText carries "\mrk=" markers whose numbers InsertEmphasisMarkup reads as
        /// control offsets; StartReading sets FirstMark to the caret before handing over text.
        /// </summary>
        AxInsertMarks _InsertMarks = null;
        
        /// <summary>
        /// Key bindings that KeyMatchesShortcut compares with the whole KeyData, modifiers
        /// included, so Ctrl+Shift+L matches SpellMnemonicKey and not SpellKey. Each binding can be
        /// replaced through its property.
        /// </summary>
        Shortcut _StartStopReadingKey = Shortcut.F5;
        Shortcut _SpellKey = Shortcut.CtrlL;
        Shortcut _SpellMnemonicKey = Shortcut.CtrlShiftL;
        Shortcut _SayKey = Shortcut.CtrlY;
        Shortcut _RewindKey = Shortcut.F6;
        Shortcut _RepeatKey = Shortcut.F7;
        Shortcut _ForwardKey = Shortcut.F8;
        Shortcut _HelpKey = Shortcut.F1;

        /// <summary>
        /// Spoken texts with public setters, so a host can replace them. MsgNewLine also stands in
        /// for blank lines and lone line breaks, and MsgAllCaps and MsgCap become the prefix that
        /// GetCapPrefix puts before a spelling.
        /// </summary>
        private string _MsgNewLine = "New Line";
        private string _MsgSelectAll = "All text has been selected.";
        private string _MsgCopy = "Copy.";
        private string _MsgCut = "Cut.";
        private string _MsgPaste = "Paste.";
        private string _MsgDelete = "Delete.";
        private string _MsgBackspace = "Backspace.";
        private string _MsgAllCaps = "All caps";
        private string _MsgCap = "Cap";
        private string _MsgUndo = "Undo";

        /// <summary>
        /// When true, OnKeyPress speaks each typed character; EchoWords can replace that character
        /// with the finished word.
        /// </summary>
        private bool _EchoCharacters = true;

        /// <summary>
        /// Spoken by DoHelp through the message voice only.
        /// </summary>
        private string _HelpString = "";

        /// <summary>
        /// Colors painted on the word being spoken in ByWord tracking. UnhighlightWord later paints
        /// that range with the control's ForeColor and BackColor, not with whatever colors it had
        /// before.
        /// </summary>
        Color _HighColor;
        Color _HiBkColor;

        /// <summary>
        /// Has no initializer, so it starts at the enum's zero value. The DefaultValue attribute
        /// only informs the designer and does not set the field.
        /// </summary>
        private LRTBReadingUnit _ReadingUnit;
        private bool _SpeakWithEmphasis = false;
        /// <summary>
        /// ByWord makes each bookmark highlight the next word. Any other value makes a bookmark
        /// move the caret, and only when the bookmark falls on another line.
        /// </summary>
        private LRTBTrackingMode _TrackingMode = LRTBTrackingMode.None;
        /// <summary>
        /// When true, typing a whitespace character speaks the word just before the caret instead
        /// of the character itself.
        /// </summary>
        private bool _EchoWords = false;

        /// <summary>
        /// Spoken once in front of the next block StartReading reads, then cleared.
        /// </summary>
        private string _tempPref = "";

        /// <summary>
        /// Sent through SendMessage by LockDisplay with false to stop painting, and by
        /// UnlockDisplay with true to resume it.
        /// </summary>
        const int WM_SETREDRAW = 11;
        /// <summary>
        /// Inclusive range of the word last painted by HighlightNextWord or HighlightPreviousWord.
        /// It is -1 until a word has been highlighted, and UnhighlightWord does nothing while
        /// either end is negative.
        /// </summary>
        private int stPosHighlight = -1;
        private int ndPosHighlight = -1;
        /// <summary>
        /// Set after DoStartOrStopReading starts a block and cleared by every stop path. While it
        /// is set, the next DoStartOrStopReading stops instead of starting, and SpeechStoppedEvent
        /// returns it as its result.
        /// </summary>
        bool bReadContinuously = false;
        /// <summary>
        /// Set by StartReading once text is ready for the voice, and cleared if Speak throws.
        /// SpeechStoppedEvent unhighlights, restores the caret and backs up only while it is set.
        /// </summary>
        bool bReadWithBookMarks = false;
        /// <summary>
        /// Control position of the latest bookmark, first estimated by StartReading. SaySomething
        /// and SayMessage set it to -1 so that a following SpeechStoppedEvent leaves the caret
        /// where it is.
        /// </summary>
        int iLastBookMark = 0;
        /// <summary>
        /// Nesting depth of LockDisplay calls. Painting resumes only when the matching
        /// UnlockDisplay brings it back to zero, so helpers that lock inside a locked caller cause
        /// one repaint at the end.
        /// </summary>
        int iDisplayLockCount = 0;
        /// <summary>
        /// Selection saved at key down for a Shift plus movement key and compared at key up by
        /// ReportChangedSelection. That method then resets both to -1, which means nothing is
        /// saved.
        /// </summary>
        int keyDownSelectionStart = -1;
        int keyDownSelectionLength = -1;

        /// <summary>
        /// Parallel lists of the same length. stopPoints holds control positions in ascending order
        /// without duplicates, and stopAddenda[i] holds the type code for stopPoints[i].
        /// </summary>
        List<int> stopPoints = new List<int>();
        List<int> stopAddenda = new List<int>();
        /// <summary>
        /// Receives the stop-point code at the caret from CheckReadingVoice. It is optional:
        /// CheckReadingVoice returns at once when it is null.
        /// </summary>
        IVoiceLangCheck _langChecker;

        /// <summary>
        /// Raised by StartReading after the text has been marked, emphasized, highlighted and
        /// prefaced, just before it goes to a voice.
        /// </summary>
        public event EventHandler ReadingStarted;

        #endregion fields

        #region Methods and Properties
        /// <summary>
        /// Win32 SendMessage with wParam declared as bool, used only to send WM_SETREDRAW from
        /// LockDisplay and UnlockDisplay; the return value is not read.
        /// </summary>
        [DllImportAttribute("user32.dll", EntryPoint = "SendMessage")]
        public static extern int SendMessage(IntPtr hWnd, // handle to destination window
        int wMsg, // message
        bool wParam, // first message parameter
        int lParam // second message parameter
        );

        public RefereedVoice MessageRefVoice
        {
            get
            {
                return _MessageRefVoice;
            }
            set
            {
                _MessageRefVoice = value;
            }
        }
        public RefereedVoice ReadingRefVoice
        {
            get
            {
                return _ReadingRefVoice;
            }
            set
            {
                _ReadingRefVoice = value;
            }
        }
        /// <summary>
        /// Write-only. While it is null nothing can be read, because both StartReading and
        /// DoStartOrStopReading need it.
        /// </summary>
        public AxInsertMarks InsertMarks
        {
            set
            {
                _InsertMarks = value;
            }
        }

        public Color HighColor
        {
            get { return _HighColor; }
            set { _HighColor = value; }
        }

        public Color HiBkColor
        {
            get { return _HiBkColor; }
            set { _HiBkColor = value; }
        }

        public string HelpString
        {
            get { return _HelpString; }
            set { _HelpString = value; }
        }

        /// <summary>
        /// Prefixed with a space to the next text StartReading speaks. The text is consumed there,
        /// so the property reads back empty afterwards.
        /// </summary>
        public string TemporaryPreface
        {
            get { return _tempPref; }
            set { _tempPref = value; }
        }

        /// <summary>
        /// Chooses what GetCurrentUnit returns for Forward, Repeat and Rewind: a line, the whole
        /// text, a paragraph, or for any other value the sentence around the caret.
        /// GetNextReadingBlock treats only ByDocument differently from the rest.
        /// </summary>
        [DefaultValue(LRTBReadingUnit.ByParagraph)]
        public LRTBReadingUnit ReadingUnit
        {
            get { return _ReadingUnit; }
            set { _ReadingUnit = value; }
        }

        /// <summary>
        /// When true, StartReading passes the marked text through InsertEmphasisMarkup, which wraps
        /// bold, italic or underlined words in emphasis markup.
        /// </summary>
        [DefaultValue(false)]
        public bool SpeakwithEmphasis
        {
            get { return _SpeakWithEmphasis; }
            set { _SpeakWithEmphasis = value; }
        }

        [DefaultValue(LRTBTrackingMode.None)]
        public LRTBTrackingMode TrackingMode
        {
            get { return _TrackingMode; }
            set { _TrackingMode = value; }
        }

        [DefaultValue(Shortcut.F5)]
        public Shortcut StartStopReadingKey
        {
            get { return _StartStopReadingKey; }
            set { _StartStopReadingKey = value; }
        }

        [DefaultValue(Shortcut.CtrlL)]
        public Shortcut SpellKey
        {
            get { return _SpellKey; }
            set { _SpellKey = value; }
        }

        [DefaultValue(Shortcut.CtrlShiftL)]
        public Shortcut SpellMnemonicKey
        {
            get { return _SpellMnemonicKey; }
            set { _SpellMnemonicKey = value; }
        }

        [DefaultValue(Shortcut.CtrlY)]
        public Shortcut SayKey
        {
            get { return _SayKey; }
            set { _SayKey = value; }
        }

        [DefaultValue(Shortcut.F6)]
        public Shortcut RewindKey
        {
            get { return _RewindKey; }
            set { _RewindKey = value; }
        }

        [DefaultValue(Shortcut.F7)]
        public Shortcut RepeatKey
        {
            get { return _RepeatKey; }
            set { _RepeatKey = value; }
        }

        [DefaultValue(Shortcut.F8)]
        public Shortcut ForwardKey
        {
            get { return _ForwardKey; }
            set { _ForwardKey = value; }
        }

        [DefaultValue(Shortcut.F1)]
        public Shortcut HelpKey
        {
            get { return _HelpKey; }
            set { _HelpKey = value; }
        }

        [DefaultValue("New Line")]
        public string MsgNewLine
        {
            get { return _MsgNewLine; }
            set { _MsgNewLine = value; }
        }

        [DefaultValue("All text has been selected.")]
        public string MsgSelectAll
        {
            get { return _MsgSelectAll; }
            set { _MsgSelectAll = value; }
        }

        [DefaultValue("Copy.")]
        public string MsgCopy
        {
            get { return _MsgCopy; }
            set { _MsgCopy = value; }
        }

        [DefaultValue("Cut.")]
        public string MsgCut
        {
            get { return _MsgCut; }
            set { _MsgCut = value; }
        }

        [DefaultValue("Paste.")]
        public string MsgPaste
        {
            get { return _MsgPaste; }
            set { _MsgPaste = value; }
        }

        [DefaultValue("Delete.")]
        public string MsgDelete
        {
            get { return _MsgDelete; }
            set { _MsgDelete = value; }
        }

        [DefaultValue("Backspace.")]
        public string MsgBackspace
        {
            get { return _MsgBackspace; }
            set { _MsgBackspace = value; }
        }

        [DefaultValue("All caps")]
        public string MsgAllCaps
        {
            get { return _MsgAllCaps; }
            set { _MsgAllCaps = value; }
        }

        [DefaultValue("Cap")]
        public string MsgCap
        {
            get { return _MsgCap; }
            set { _MsgCap = value; }
        }

        [DefaultValue("Undo")]
        public string MsgUndo
        {
            get { return _MsgUndo; }
            set { _MsgUndo = value; }
        }

        [DefaultValue(true)]
        public bool EchoCharacters
        {
            get { return _EchoCharacters; }
            set { _EchoCharacters = value; }
        }

        [DefaultValue(false)]
        public bool EchoWords
        {
            get { return _EchoWords; }
            set { _EchoWords = value; }
        }

        /// <summary>
        /// Write-only hook that CheckReadingVoice calls with the stop-point code at the caret.
        /// </summary>
        public IVoiceLangCheck LangChecker
        {
            set { _langChecker = value; }
        }

        /// <summary>
        /// Toggles reading. While a continuous read is running it stops it; otherwise it reads the
        /// next block, starting from the word nearest the caret. It does nothing when no voice is
        /// set or _InsertMarks is null, and any exception is swallowed, leaving the state as far as
        /// it got.
        /// </summary>
        public void DoStartOrStopReading()
        {
            if (!AVoiceIsAvailable())
                return;
            try
            {
                if (bReadContinuously)
                {
                    StopReading();
                    return;
                }
                string sToRead;
                // Without _InsertMarks nothing is read and the continuous flag stays clear.
                if (_InsertMarks != null)
                    if (GetNextReadingBlock(out sToRead))
                    {
                        StartReading(sToRead);
                        // Setting the flag here makes the next call to this method stop reading,
                        // and SpeechStoppedEvent returns this flag when the block ends.
                        bReadContinuously = true;
                    }
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Silences both voices and clears continuous reading. The reading voice goes through
        /// VerifiedStopReading; the message voice is asked to stop and then waited on. Errors are
        /// swallowed, and OnLeave calls this method when focus leaves the control.
        /// </summary>
        public void StopAllSpeech()
        {
            try
            {
                bReadContinuously = false;
                if ((_ReadingRefVoice != null) && (_ReadingRefVoice.IsSpeaking()))
                {
                    VerifiedStopReading();
                }
                if ((_MessageRefVoice != null) && (_MessageRefVoice.IsSpeaking()))
                {
                    _MessageRefVoice.ShutUp();
                    // Application.DoEvents keeps the message loop running while waiting for the
                    // voice to report that it has stopped, so other queued UI events can be
                    // handled during this wait.
                    while (_MessageRefVoice.IsSpeaking())
                        Application.DoEvents();
                }
            }
            catch (Exception)
            {
            }
        }
        /// <summary>
        /// Reads the unit after the one holding the caret. ForwardForUnit leaves the selection on
        /// the first word past the unit's end, a side effect of GetDelimitedText, and the second
        /// GetCurrentUnit measures the unit from there. With ByDocument the first unit ends at the
        /// last character, so ForwardForUnit finds nothing and the control beeps.
        /// </summary>
        public void DoForward()
        {
            // Speech is stopped and waited for before anything moves, so the new reading starts on
            // a silent voice.
            VerifiedStopReading();
            int iSavedStartPos = this.SelectionStart;
            int iSavedSelectionLength = this.SelectionLength;
            bool bGotGood = false;
            LockDisplay();
            int iStPos, iNdPos;
            if (GetCurrentUnit(out iStPos, out iNdPos))
            {
                if (ForwardForUnit(iNdPos))
                {
                    if (GetCurrentUnit(out iStPos, out iNdPos))
                    {
                        string sToRead = GetDelimitedText(iStPos, iNdPos);
                        StartReading(sToRead);
                        bGotGood = true;
                    }
                    else
                        Beep();
                }
                else
                    Beep();
            }
            else
                Beep();

            // On success the caret collapses onto the start of the unit being read, the position
            // later bookmarks and Repeat work from. On failure the user's selection is put back.
            if (bGotGood)
            {
                this.SelectionStart = iStPos;
                this.SelectionLength = 0;
            }
            else
            {
                this.SelectionStart = iSavedStartPos;
                this.SelectionLength = iSavedSelectionLength;
            }
            UnlockDisplay();
        }

        /// <summary>
        /// Stops speech and reads again the unit holding the caret, leaving the caret at its start.
        /// With nothing readable around the caret it beeps and restores the selection.
        /// </summary>
        public void DoRepeat()
        {
            VerifiedStopReading();
            int iSavedStartPos = this.SelectionStart;
            int iSavedSelectionLength = this.SelectionLength;
            bool bGotGood = false;
            LockDisplay();
            int iStPos, iNdPos;
            if (GetCurrentUnit(out iStPos, out iNdPos))
            {
                string sToRead = GetDelimitedText(iStPos, iNdPos);
                StartReading(sToRead);
                bGotGood = true;
            }
            else
                Beep();

            if (bGotGood)
            {
                this.SelectionStart = iStPos;
                this.SelectionLength = 0;
            }
            else
            {
                this.SelectionStart = iSavedStartPos;
                this.SelectionLength = iSavedSelectionLength;
            }
            UnlockDisplay();
        }

        /// <summary>
        /// Reads the unit before the one holding the caret. BackUpForUnit leaves the selection on
        /// the last character of the previous word, and the second GetCurrentUnit takes the unit
        /// containing that character.
        /// </summary>
        public void DoRewind()
        {
            VerifiedStopReading();
            int iSavedStartPos = this.SelectionStart;
            int iSavedSelectionLength = this.SelectionLength;
            bool bGotGood = false;
            LockDisplay();
            int iStPos, iNdPos;
            if (GetCurrentUnit(out iStPos, out iNdPos))
            {
                if (BackUpForUnit(iStPos))
                {
                    if (GetCurrentUnit(out iStPos, out iNdPos))
                    {
                        string sToRead = GetDelimitedText(iStPos, iNdPos);
                        StartReading(sToRead);
                        bGotGood = true;
                    }
                    else
                        Beep();
                }
                else
                    Beep();
            }
            else
                Beep();

            if (bGotGood)
            {
                this.SelectionStart = iStPos;
                this.SelectionLength = 0;
            }
            else
            {
                // Unlike DoForward and DoRepeat, a failed rewind keeps the saved start but drops
                // any selection length.
                this.SelectionStart = iSavedStartPos;
                this.SelectionLength = 0;
            }
            UnlockDisplay();
        }

        /// <summary>
        /// Speaks the selected text. A one-character selection is spelled, because SaySomething
        /// hands single characters to ReportChar. Without a selection nothing happens.
        /// </summary>
        public void DoSay()
        {
            if (this.SelectionLength > 0)
                SaySomething(this.SelectedText);
        }

        /// <summary>
        /// Stops reading, then speaks HelpString through the message voice. Nothing is spoken when
        /// only a reading voice is set.
        /// </summary>
        public void DoHelp()
        {
            StopReading();
            if (_MessageRefVoice != null)
                _MessageRefVoice.Speak(_HelpString);
        }
        /// <summary>
        /// Spells the selection when there is one, and otherwise the word at or after the caret.
        /// For a caret inside "hello", GetNearestWordStart moves back to the "h" and GetNextWord
        /// returns the whole word; for a caret on whitespace, both move to the following word.
        /// bMnemonics chooses phonetic spelling.
        /// </summary>
        public void DoSpell(bool bMnemonics)
        {
            if (this.SelectionLength > 0)
            {
                SpellSomething(this.SelectedText, bMnemonics);
                return;
            }
            LockDisplay();
            int iSavedStartPos = this.SelectionStart;
            int iSavedSelectionLength = this.SelectionLength;
            this.SelectionStart = GetNearestWordStart();
            int iWdStPos, iWdNdPos;
            if (GetNextWord(out iWdStPos, out iWdNdPos))
            {
                string sToSpell = GetDelimitedText(iWdStPos, iWdNdPos);
                SpellSomething(sToSpell, bMnemonics);
            }

            // GetNearestWordStart and GetDelimitedText moved the selection, so the user's
            // selection is restored before painting resumes.
            this.SelectionStart = iSavedStartPos;
            this.SelectionLength = iSavedSelectionLength;
            UnlockDisplay();
        }

        /// <summary>
        /// True when a voice is speaking. When a reading voice is set, only that voice is asked, so
        /// an announcement on the message voice does not count; the message voice is asked only
        /// when no reading voice is set.
        /// </summary>
        public bool IsReading()
        {
            if (_ReadingRefVoice != null) 
                return _ReadingRefVoice.IsSpeaking();
            return (_MessageRefVoice != null) && _MessageRefVoice.IsSpeaking();
        }

        public bool IsReadingContinuously()
        {
            return bReadContinuously;
        }

        /// <summary>
        /// Applies colors, and optionally a font or a magnification, to all the text after loading,
        /// then puts the caret at the start with no selection. A non-null forceFont wins over
        /// Magnify. Magnify 2 gives 16-point text (8 times Magnify), keeping the family of a
        /// uniform selection font, or using Arial when SelectionFont is null because fonts are
        /// mixed. A Magnify of 1 or less leaves sizes alone.
        /// </summary>
        public void SetPostLoadValues(Color textColor, Color backColor, Int16 Magnify, Font forceFont)
        {
            Font tmpFont;
            LockDisplay();
            this.SelectAll();
            this.SelectionColor = textColor;
            this.SelectionBackColor = backColor;
            if (forceFont != null)
            {
                this.SelectionFont = forceFont;
            }
            else
            {
                if (Magnify > 1)
                {
                    float fNewSize = 8 * Magnify;
                    if (this.SelectionFont == null)
                        this.SelectionFont = new Font("Arial", fNewSize);
                    else
                    {
                        tmpFont = this.SelectionFont;
                        this.SelectionFont = new Font(tmpFont.FontFamily, fNewSize);
                    }
                }
            }
            this.SelectionStart = 0;
            this.SelectionLength = 0;
            UnlockDisplay();
        }

        /// <summary>
        /// Handles the end of a spoken block. When the block was read with bookmarks, it removes
        /// the word highlight and puts the caret at the last bookmark. Then, if reading was
        /// continuous, it clears that flag and returns true; if not, it backs the caret up one word
        /// and returns false. Without bookmarks it changes nothing and returns false. A true result
        /// comes with bReadContinuously cleared, so a following DoStartOrStopReading starts the
        /// next block rather than stopping. The voice argument is not used.
        /// </summary>
        public bool SpeechStoppedEvent(voice voice)
        {
            bool bReadNext = false;
            if (bReadWithBookMarks)
            {
                //If we were highlighting words then these will have to be unhighlighted now
                UnhighlightWord();
                //Restore position to where we started talking
                if (iLastBookMark != -1)
                    this.SelectionStart = iLastBookMark;
                bReadWithBookMarks = false;
                if (bReadContinuously)
                {
                    bReadContinuously = false;
                    bReadNext = true;
                }
                else
                    BackUpOneWord();
            }
            return bReadNext;
        }

        /// <summary>
        /// Records bm as the last bookmark, a control position. With ByWord tracking it highlights
        /// the word at or after bm; otherwise it moves the caret to bm only when bm lies on a
        /// different line from the caret.
        /// </summary>
        public void BookmarkEvent(int bm)
        {
            iLastBookMark = bm;
            if (_TrackingMode == LRTBTrackingMode.ByWord)
                HighlightNextWord(bm);
            else
                ChangeCursorIfNewLine(bm);
        }

        #endregion


        //*********************************************************************
        //
        // StopPoint Methods
        //
        //*********************************************************************
        #region Stop Points Methods
        public void AddStopPoint(int pos, int typeCode)
        {
            //stopPoints are positions where a change occurs in the interpretation of the reading text
            //Stop points may have a typecode identifying the type of stop point
            int i;
            // The lists stay sorted: the scan stops at the first point greater than pos and
            // inserts there, or appends when no point is greater. With points [10, 30], adding 20
            // inserts at index 1 to give [10, 20, 30]; adding 30 again only replaces the code
            // stored for 30.
            for (i = 0; i < stopPoints.Count; i++)
            {
                //If another stop point at this position exists, change the typecode and return
                if (pos == stopPoints[i])
                {
                    stopAddenda[i] = typeCode;
                    return;
                }
                if (pos < stopPoints[i])
                    break;
            }
            if (i < stopPoints.Count)
            {
                stopPoints.Insert(i, pos);
                stopAddenda.Insert(i, typeCode);
            }
            else
            {
                stopPoints.Add(pos);
                stopAddenda.Add(typeCode);
            }
        }

        /// <summary>
        /// Empties both lists together so they stay the same length.
        /// </summary>
        public void ClearStopPoints()
        {
            stopPoints.Clear();
            stopAddenda.Clear();
        }

        /// <summary>
        /// Returns the code of the last stop point at or before aPos, or 0 when aPos lies before
        /// the first point or there are no points. With points [10, 20, 30] and codes [a, b, c],
        /// aPos 25 stops the scan at index 2, steps back to 1 and gives b. aPos 20 also gives b,
        /// and aPos 5 steps back to -1 and gives 0.
        /// </summary>
        public int GetStopPointCode(int aPos)
        {
            int i;
            for (i = 0; i < stopPoints.Count; i++)
                if (aPos < stopPoints[i])
                    break;
            i--;
            if (i >= 0)
                return stopAddenda[i];
            return 0;
        }

        /// <summary>
        /// Passes the code for the caret position to the language checker. It is skipped when there
        /// are no stop points or no checker. Callers run it just before each reading-voice Speak,
        /// so the caret must already be at the text being read.
        /// </summary>
        public void CheckReadingVoice()
        {
            if ((stopPoints.Count == 0) || _langChecker == null)
                return;
            int code = GetStopPointCode(this.SelectionStart);
            _langChecker.CheckReadingVoiceLang(code);
        }

        #endregion


        //*********************************************************************
        //
        // Event Handlers
        //
        //*********************************************************************
        #region Event Handlers

        protected override bool ProcessCmdKey(ref Message m, Keys keyData)
        {
            // Reports every key as not handled without calling the base method. The base class's
            // command-key processing is skipped, and every key goes on to the ordinary key events.
            return false;
        }

        protected override void OnLeave(EventArgs e)
        {
            // Stops all speech, waiting for it, before the base raises Leave.
            StopAllSpeech();
            base.OnLeave(e);
        }

        protected override void OnKeyDown(KeyEventArgs e)
        {
            // Calls the base first, so a KeyDown handler that sets Handled turns off all speech
            // handling for that key.
            base.OnKeyDown(e);
            if (e.Handled)
                return;
            // Pressing Ctrl on its own stops reading and ends continuous mode, without waiting.
            if (e.KeyCode == Keys.ControlKey)
                StopReading();
            // This chain matches at most one shortcut, in the order shown, so a custom binding
            // equal to an earlier one shadows the later one. Rewind, Repeat, Forward and the
            // clipboard announcements leave the key unhandled, so the control still acts on it.
            // Cut, paste and undo are announced only when the text is editable.
            if (KeyMatchesShortcut(e, _StartStopReadingKey))
            {
                DoStartOrStopReading();
                e.Handled = true;
                e.SuppressKeyPress = true;
            }
            else if (KeyMatchesShortcut(e, _RewindKey))
            {
                DoRewind();
            }
            else if (KeyMatchesShortcut(e, _RepeatKey))
            {
                DoRepeat();
            }
            else if (KeyMatchesShortcut(e, _ForwardKey))
            {
                DoForward();
            }
            else if (KeyMatchesShortcut(e, _SpellKey))
            {
                DoSpell(false);
                e.SuppressKeyPress = true;
                e.Handled = true;
            }
            else if (KeyMatchesShortcut(e, _SpellMnemonicKey))
            {
                DoSpell(true);
                e.SuppressKeyPress = true;
                e.Handled = true;
            }
            else if (KeyMatchesShortcut(e, _SayKey))
            {
                DoSay();
                e.Handled = true;
                e.SuppressKeyPress = true;
            }
            else if (KeyMatchesShortcut(e, _HelpKey))
            {
                DoHelp();
                e.Handled = true;
                e.SuppressKeyPress = true;
            }
            else if (KeyMatchesShortcut(e, Shortcut.CtrlC))
            {
                SayMessage(_MsgCopy);
            }
            else if (KeyMatchesShortcut(e, Shortcut.CtrlA))
            {
                SayMessage(_MsgSelectAll);
            }
            else if ((!ReadOnly) && KeyMatchesShortcut(e, Shortcut.CtrlX))
            {
                SayMessage(_MsgCut);
            }
            else if ((!ReadOnly) && KeyMatchesShortcut(e, Shortcut.CtrlV))
            {
                SayMessage(_MsgPaste);
            }
            else if ((!ReadOnly) && KeyMatchesShortcut(e, Shortcut.CtrlZ))
            {
                SayMessage(_MsgUndo);
            }
            else if (e.KeyCode == Keys.Delete)
            {
                // At key down the caret has not moved yet, so ReportNextChar speaks the character
                // one past the caret, the one that follows the caret after the delete.
                ReportNextChar();
            }
            else if (e.KeyCode == Keys.Back)
            {
                // Speaks the character just before the caret, the one Backspace is about to
                // remove.
                ReportPrevChar();
            }

            // For Shift with a movement key, the selection is only saved here, and the per-key
            // reports below are skipped. OnKeyUp speaks what the selection gained or lost once the
            // control has moved it.
            if (KeyCausesCursorMovement(e))
            {
                if (e.Shift)
                {
                    keyDownSelectionStart = this.SelectionStart;
                    keyDownSelectionLength = this.SelectionLength;
                    return;
                }
            }
            // This chain runs apart from the shortcut chain above and describes the destination
            // from the caret position before the move. Ctrl+Left and Ctrl+Right are left to
            // OnKeyUp, which reports the word after the control has moved the caret.
            if (e.KeyCode == Keys.Left)
            {
                if (!e.Control)
                    ReportPrevChar();
            }
            else if (e.KeyCode == Keys.Right)
            {
                if (!e.Control)
                    ReportNextChar();
            }
            else if (e.KeyCode == Keys.Home)
            {
                // Ctrl+Home speaks the first word of the text; Home alone speaks the first word of
                // the caret's line. End does the same for last words.
                if (e.Control)
                    ReportFirstWord();
                else
                    ReportFirstWordInLine();
            }
            else if (e.KeyCode == Keys.End)
            {
                if (e.Control)
                    ReportLastWord();
                else
                    ReportLastWordInLine();

            }
            else if (e.KeyCode == Keys.Up)
            {
                // Ctrl with Up or Down speaks the previous or next paragraph. Plain Up or Down
                // speaks the previous or next line, or MsgNewLine when that line is blank.
                if (e.Control)
                    ReportPrevPara();
                else
                    ReportPrevLine();
            }
            else if (e.KeyCode == Keys.Down)
            {
                if (e.Control)
                    ReportNextPara();
                else
                    ReportNextLine();
            }
        }

        /// <summary>
        /// Echoes typing unless the text is read-only. With EchoWords, a whitespace key makes the
        /// word before the caret the echo; the scan runs before the control inserts the character,
        /// so it covers the word just typed. Only readable echoes and a lone space are spoken:
        /// Enter gives "\r", which is not readable and stays silent, while a space is spelled by
        /// SaySomething as a single character.
        /// </summary>
        protected override void OnKeyPress(KeyPressEventArgs e)
        {
            base.OnKeyPress(e);
            if (ReadOnly)
                return;
            string sEcho = "";
            if (_EchoCharacters)
                sEcho = e.KeyChar.ToString();
            if (_EchoWords)
                if (IsWhiteSpace(e.KeyChar))
                {
                    LockDisplay();
                    int iSavedStartPos = this.SelectionStart;
                    int iWdStPos, iWdNdPos;
                    if (GetPrevWordForEcho(out iWdStPos, out iWdNdPos))
                        sEcho = GetDelimitedText(iWdStPos, iWdNdPos);
                    this.SelectionStart = iSavedStartPos;
                    this.SelectionLength = 0;
                    UnlockDisplay();
                }
            if ((StringLooksReadable(sEcho)) || (sEcho == " "))
                SaySomething(sEcho);
        }

        /// <summary>
        /// Runs after the control has moved the caret. A Shift plus movement key speaks the
        /// selection change. Ctrl+Left or Ctrl+Right first nudges the caret onto a word start, then
        /// speaks the word there.
        /// </summary>
        protected override void OnKeyUp(KeyEventArgs e)
        {
            base.OnKeyUp(e);
            if (KeyCausesCursorMovement(e))
            {
                if (e.Shift)
                {
                    ReportChangedSelection();
                    return;
                }
            }
            if (e.KeyCode == Keys.Left && e.Control)
            {
                FixGoofyWordBackward();
                ReportWord();
            }
            else if (e.KeyCode == Keys.Right && e.Control)
            {
                FixGoofyWordForward();
                ReportWord();
            }
        }


        #endregion Event Handlers

        //*********************************************************************
        //
        // Private Methods
        //
        //*********************************************************************
        #region Private Methods

        bool AVoiceIsAvailable() //Either mesages or reading
        {
            // True when either voice is set. Callers use it to skip speaking altogether when
            // neither voice is set.
            if (_ReadingRefVoice != null)
                return true;
            if (_MessageRefVoice != null)
                return true;
            return false;
        }
        /// <summary>
        /// Only the four arrows, Home and End count. Other navigation keys such as Page Up and Page
        /// Down are not treated as movement here.
        /// </summary>
        bool KeyCausesCursorMovement(KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Up || e.KeyCode == Keys.Down || e.KeyCode == Keys.Left
                || e.KeyCode == Keys.Right || e.KeyCode == Keys.Home || e.KeyCode == Keys.End)
                return true;
            return false;
        }

        /// <summary>
        /// Shortcut values are Keys values with their modifier flags combined, so comparing them
        /// with the full KeyData requires the exact modifiers: Shift+F5 does not match F5.
        /// </summary>
        bool KeyMatchesShortcut(KeyEventArgs e, Shortcut s)
        {
            return ((int)e.KeyData == (int)s);
        }

        /// <summary>
        /// Prepares and speaks one block of text starting at the caret. _InsertMarks receives the
        /// text with FirstMark set to the caret, so its markers carry control positions. The steps
        /// run in order: marking, then emphasis markup (which parses those markers), then
        /// highlighting the first word, then the one-time preface. The preface is added last, so it
        /// carries no marker.
        /// </summary>
        void StartReading(string txtToRead)
        {
            // Without a marker there is nothing to read with, as in DoStartOrStopReading.
            if (_InsertMarks == null)
                return;
            _InsertMarks.RepeatLimit = 4;
            _InsertMarks.FirstMark = this.SelectionStart;
            _InsertMarks.Ctltext = txtToRead;
            txtToRead = _InsertMarks.MarkedText;
            // First estimate of the bookmark position: the caret plus one past the first space in
            // the marked text. With the caret at 100 and the first space at index 5 it becomes
            // 106; with no space, IndexOf gives -1 and the estimate equals the caret.
            iLastBookMark = this.SelectionStart + txtToRead.IndexOf(' ') + 1;
            if (_SpeakWithEmphasis)
                txtToRead = InsertEmphasisMarkup(txtToRead, this.SelectionStart);
            if (_TrackingMode == LRTBTrackingMode.ByWord)
                HighlightNextWord(this.SelectionStart);
            bReadWithBookMarks = true;
            if (_tempPref.Length != 0)
            {
                txtToRead = _tempPref + " " + txtToRead;
                _tempPref = "";
            }
            if (ReadingStarted != null)
                ReadingStarted(this, EventArgs.Empty);
            try
            {
                if (_ReadingRefVoice != null)
                {
                    CheckReadingVoice();
                    _ReadingRefVoice.Speak(txtToRead);
                }
                else
                    _MessageRefVoice.Speak(txtToRead);
            }
            catch (Exception)
            {
                // A failed Speak clears the flag, so SpeechStoppedEvent does no bookmark cleanup
                // for text that was never spoken.
                bReadWithBookMarks = false;
            }
        }

        /// <summary>
        /// Asks the preferred voice to stop without waiting for it, swallows errors, and ends
        /// continuous reading.
        /// </summary>
        void StopReading()
        {
            try
            {
                if (_ReadingRefVoice != null)
                    _ReadingRefVoice.ShutUp();
                else
                    _MessageRefVoice.ShutUp();
            }
            catch (Exception)
            {
            }
            bReadContinuously = false;
        }

        /// <summary>
        /// Speaks text through the preferred voice after stopping any reading. Setting
        /// iLastBookMark to -1 keeps a later SpeechStoppedEvent from moving the caret to an old
        /// bookmark. A one-character string is spelled through ReportChar instead. SpellSomething
        /// passes back the prefix, a space and the spelling, which is longer than one character
        /// whenever the spelling is not empty.
        /// </summary>
        void SaySomething(string txtToSay)
        {
            if (!AVoiceIsAvailable())
                return;
            StopReading();
            iLastBookMark = -1;
            if (txtToSay.Length == 1)
            {
                ReportChar(txtToSay[0]);
                return;
            }
            try
            {
                if (_ReadingRefVoice != null)
                {
                    CheckReadingVoice();
                    _ReadingRefVoice.Speak(txtToSay);
                }
                else
                    _MessageRefVoice.Speak(txtToSay);
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Speaks only through the message voice, staying silent when it is null even if a reading
        /// voice is set. Errors are swallowed.
        /// </summary>
        void SayMessage(string txtToSay)
        {
            if (_MessageRefVoice == null)
                return;
            StopReading();
            iLastBookMark = -1;
            try
            {
                _MessageRefVoice.Speak(txtToSay);
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Builds the spoken spelling with the underlying TTSLib voice of whichever voice is
        /// preferred. A lone CR or LF is spoken as MsgNewLine; otherwise Spelling or
        /// PhoneticSpelling does the work. The result goes out through SaySomething after the
        /// capital prefix, so "ABC" is spoken after MsgAllCaps and "Abc" after MsgCap.
        /// </summary>
        void SpellSomething(string txtToSpell, bool bUseMnemonics)
        {
            if (!AVoiceIsAvailable())
                return;
            try
            {
                String capPrefix = GetCapPrefix(txtToSpell);
                voice voice;
                if (_ReadingRefVoice != null)
                    voice = (TTSLib.voice)_ReadingRefVoice.voice;
                else
                    voice = (TTSLib.voice)_MessageRefVoice.voice;
                String spelling;
                if ((txtToSpell == "\r") || (txtToSpell == "\n"))
                {
                    spelling = _MsgNewLine;
                }
                else if (bUseMnemonics)
                    spelling = voice.PhoneticSpelling(txtToSpell);
                else
                    spelling = voice.Spelling(txtToSpell);
                // Releases the COM voice reference from the cast right away rather than waiting
                // for finalization. A voice that is not a COM object has nothing to release.
                if (Marshal.IsComObject(voice))
                    Marshal.ReleaseComObject(voice);
                voice = null;
                SaySomething(capPrefix + " " + spelling);
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Ends continuous reading, then asks the preferred voice to stop and waits, pumping
        /// messages, until it reports silence, so the caller's next Speak starts on a quiet voice.
        /// Errors are swallowed.
        /// </summary>
        void VerifiedStopReading()
        {
            bReadContinuously = false;
            if (!AVoiceIsAvailable())
                return;
            try
            {
                if (_ReadingRefVoice != null)
                {
                    if (_ReadingRefVoice.IsSpeaking())
                    {
                        _ReadingRefVoice.ShutUp();
                        while (_ReadingRefVoice.IsSpeaking())
                            Application.DoEvents();
                    }
                }
                else
                {
                    if (_MessageRefVoice.IsSpeaking())
                    {
                        _MessageRefVoice.ShutUp();
                        while (_MessageRefVoice.IsSpeaking())
                            Application.DoEvents();
                    }
                }
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Finds the text for the next continuous read, starting at the word nearest the caret.
        /// ByDocument takes everything from there to the end. Other units add paragraphs one at a
        /// time until the gathered text is readable, so any unreadable paragraphs met first stay at
        /// its front. On success the caret moves to the start of the block; otherwise the selection
        /// is restored and false is returned.
        /// </summary>
        bool GetNextReadingBlock(out string sOut)
        {
            int iSavedStartPos = this.SelectionStart;
            int iSavedSelectionLength = this.SelectionLength;
            LockDisplay();
            int iNewStartPos = GetNearestWordStart();
            this.SelectionStart = iNewStartPos;
            // GetNextParagraph advances iStartedAt past each paragraph it returns.
            int iStartedAt = this.SelectionStart;
            string sBlock = "";
            string sPar;
            bool bGotGood = false;
            if (_ReadingUnit == LRTBReadingUnit.ByDocument)
            {
                // The block runs from the word start to the last character, and stop points do not
                // limit it.
                sBlock = GetDelimitedText(iNewStartPos, this.TextLength - 1);
                bGotGood = true;
            }
            else
            {
                // Each paragraph includes its ending mark. For "ab\ncd" from 0, the first pass
                // gives "ab\n", which is already readable, so the loop stops there.
                while (GetNextParagraph(out sPar, ref iStartedAt))
                {
                    sBlock += sPar;
                    if (StringLooksReadable(sBlock))
                    {
                        bGotGood = true;
                        break;
                    }
                }
            }

            if (bGotGood)
            {
                this.SelectionStart = iNewStartPos;
                this.SelectionLength = 0;
            }
            else
            {
                this.SelectionStart = iSavedStartPos;
                this.SelectionLength = iSavedSelectionLength;
            }
            sOut = sBlock;
            UnlockDisplay();
            return bGotGood;
        }

        /// <summary>
        /// Returns the start of the word at or after the caret, looking at most 50 characters each
        /// way. On whitespace it moves forward to the next non-whitespace character; inside a word
        /// it moves back to just after the preceding whitespace. In "see the cat", a caret at 5
        /// backs up to 4 and a caret at 3 moves forward to 4. If the search runs out of window, the
        /// caret position comes back unchanged, except that a word reaching the start of the text
        /// gives 0.
        /// </summary>
        int GetNearestWordStart()
        {
            int iStartLookingAt = this.SelectionStart;
            int iStPos = Math.Max(0, iStartLookingAt - 50);
            int iNdPos = Math.Min(this.TextLength - 1, iStartLookingAt + 50);
            string sBlock = GetDelimitedText(iStPos, iNdPos);
            // A caret at the very end of the text lies past the fetched block and is returned as
            // it is.
            if ((iStartLookingAt - iStPos) >= sBlock.Length)
                return iStartLookingAt;
            if (IsWhiteSpace(sBlock[iStartLookingAt - iStPos]))
            {
                for (int i = iStartLookingAt + 1; i <= iNdPos; i++)
                {
                    if (!IsWhiteSpace(sBlock[i - iStPos]))
                        return i;
                }
                return iStartLookingAt;
            }
            else
            {
                for (int i = iStartLookingAt - 1; i >= iStPos; i--)
                {
                    if (IsWhiteSpace(sBlock[i - iStPos]))
                        return i + 1;
                }
                if (iStPos == 0)
                    return 0;
                return iStartLookingAt;  //Just in case, Start from where it was.
            }
        }

        /// <summary>
        /// Moves the caret to the start of the word before it, or of the word it is inside.
        /// Scanning backward, wsFound turns true at the first non-whitespace character, and the
        /// next whitespace after that ends the word. In "one two three", a caret at 8 or at 6 ends
        /// at 4, the start of "two". If only whitespace lies behind the caret, the caret stays put.
        /// </summary>
        void BackUpOneWord()
        {
            int iSaveStartPos = this.SelectionStart;
            bool wsFound = false;
            LockDisplay();
            int i;
            // Index 0 is not tested inside the loop, so a word that begins the text takes the
            // caret to 0 when the loop runs out.
            for (i = iSaveStartPos - 1; i > 0; i--)
            {
                this.SelectionStart = i;
                this.SelectionLength = 1;
                if (IsWhiteSpace(SelectedText[0]))
                {
                    if (wsFound)
                    {
                        i++;
                        break;
                    }
                }
                else
                    wsFound = true;
            }
            if (!wsFound)
                this.SelectionStart = iSaveStartPos;
            else
                this.SelectionStart = i;
            this.SelectionLength = 0;
            UnlockDisplay();
        }

        /// <summary>
        /// Returns the next paragraph from nPos, its ending mark included, and advances nPos past
        /// it. The first stop point beyond the current SelectionStart (which GetDelimitedText moves
        /// to each paragraph read) caps the range one character before that point, so one read does
        /// not run past a stop point. For "ab\ncd" with no stop points, nPos 0 gives "ab\n" and
        /// sets nPos to 3; nPos 3 then gives "cd" and sets nPos to 5; the next call returns false.
        /// </summary>
        bool GetNextParagraph(out string sPar, ref int nPos)
        {
            int iStopAt = TextLength;
            int i;
            for (i = 0; i < stopPoints.Count; i++)
                if (this.SelectionStart < stopPoints[i])
                    break;
            if ((i < stopPoints.Count) && (stopPoints[i] < iStopAt))
                iStopAt = stopPoints[i] - 1;
            // There is no paragraph once nPos has reached the cap, or when the cap is below 1, as
            // with empty text.
            if ((nPos >= iStopAt) || (iStopAt < 1))
            {
                sPar = "";
                return false;
            }
            // Char 0xb is the vertical tab, used for soft line breaks, and 0xd is the CR paragraph
            // mark (0xa where lines end with LF alone, as under Mono). All count as paragraph ends.
            int ndPos = Find(new char[] { (char)(0xb), (char)(0xd), (char)(0xa) }, nPos);
            if (ndPos == -1)
                ndPos = TextLength - 1;
            if (ndPos > iStopAt)
                ndPos = iStopAt;
            sPar = GetDelimitedText(nPos, ndPos);
            // The next call starts right after this paragraph's mark.
            nPos = ndPos + 1;
            return true;
        }

        /// <summary>
        /// True when some character is neither whitespace nor at or below the space character. So
        /// "\r\n " and strings of control characters are unreadable, while "a" is readable.
        /// </summary>
        bool StringLooksReadable(string s)
        {
            int iLast = s.Length;
            for (int i = 0; i < iLast; i++)
                if (!IsWhiteSpace(s[i]))
                    if (s[i] > ' ')
                        return true;
            return false;
        }

        /// <summary>
        /// Only these five characters count. A vertical tab is not among them, so the word scans
        /// treat it as part of a word.
        /// </summary>
        bool IsWhiteSpace(char c)
        {
            if (c == ' ') return true;
            if (c == '\t') return true;
            if (c == '\r') return true;
            if (c == '\n') return true;
            if (c == (char)12) return true;
            return false;
        }

        /// <summary>
        /// Walks the non-whitespace runs of the marked text, keeping rtbPos on the control position
        /// of the current one. It puts "\emp=1\ " before a run of emphasized words and "\emp=0\ "
        /// where emphasis ends; the output starts with emphasis off and ends by switching it off if
        /// it is on. EmphasizedWord moves the selection, so the selection is saved and restored
        /// around the walk.
        /// </summary>
        string InsertEmphasisMarkup(string sBlock, int sPos)
        {
            int sbStart = 0;
            int rtbPos = sPos;
            System.Text.StringBuilder sbOut = new System.Text.StringBuilder("\\emp=0\\ ", sBlock.Length);
            bool emphOn = false;
            int sbNextWord, sbWordEnd, sbNextMrk, nwPos;

            int iOldStart = this.SelectionStart;
            int iOldSelLen = this.SelectionLength;
            LockDisplay();
            while (NextWordInMKString(sBlock, sbStart, ref rtbPos, out sbNextWord, out sbWordEnd))
            {
                // The word's control range is rtbPos plus its length in the marked text minus one,
                // which matches only while the word has the same length in both.
                bool newEmphOn = EmphasizedWord(rtbPos, rtbPos + (sbWordEnd - sbNextWord));
                if (newEmphOn != emphOn)
                {
                    if (newEmphOn)
                        sbOut.Append("\\emp=1\\ ");
                    else
                        sbOut.Append("\\emp=0\\ ");
                    emphOn = newEmphOn;
                }
                // Jumps to the next marker, which both moves rtbPos to that marker's control
                // offset and ends the chunk to copy.
                NextMarkinMKString(sBlock, sbWordEnd + 1, ref rtbPos, out nwPos);
                // Copies from the current word up to the first word after the marker, so each
                // emphasis switch lands just before the chunk holding the word it was decided on.
                sbOut.Append(sBlock.Substring(sbStart, nwPos - sbStart));
                sbStart = nwPos;
            }
            // Closes an open emphasis run at the end of the block.
            if (emphOn)
                sbOut.Append("\\emp=0\\ ");
            this.SelectionStart = iOldStart;
            this.SelectionLength = iOldSelLen;
            UnlockDisplay();
            return sbOut.ToString();
        }

        /// <summary>
        /// Finds the first run of non-whitespace at or after sBPos: sWPos gets its first index and
        /// nWPos its last, and each whitespace skipped before it adds one to rtbPos. For " ab c"
        /// from 0, rtbPos grows by one, sWPos is 1, nWPos is 2 and the result is true. Only
        /// whitespace left gives false.
        /// </summary>
        bool NextWordInMKString(string sBlock, int sBPos, ref int rtbPos, out int sWPos, out int nWPos)
        {
            int sbLength = sBlock.Length;
            bool retVal = false;
            sWPos = 0;
            nWPos = 0;
            for (; sBPos < sbLength; sBPos++)
            {
                if (IsWhiteSpace(sBlock[sBPos]))
                {
                    if (retVal)
                        break;
                    rtbPos++;
                }
                else
                {
                    if (!retVal)
                    {
                        sWPos = sBPos;
                        retVal = true;
                    }
                    nWPos = sBPos;
                }
            }
            return retVal;
        }

        /// <summary>
        /// Tells whether any part of the range stPos..ndPos is bold, italic or underlined. A
        /// uniform font answers at once. SelectionFont is null when the range mixes fonts, and then
        /// characters are tested one at a time. The selection is left moved; the caller restores
        /// it.
        /// </summary>
        bool EmphasizedWord(int stPos, int ndPos)
        {
            this.SelectionStart = stPos;
            this.SelectionLength = ndPos - stPos + 1;
            Font f = this.SelectionFont;
            if (f != null)
            {
                if (f.Bold || f.Italic || f.Underline)
                    return true;
                return false;
            }
            for (int index = stPos; index < ndPos; index++)
            {
                this.SelectionStart = index;
                this.SelectionLength = 1;
                f = this.SelectionFont;
                if (f.Bold || f.Italic || f.Underline)
                    return true;
            }
            return false;
        }

        /// <summary>
        /// Finds the next "\mrk=" at or after stPos, ignoring case, and sets nwPos to the first
        /// non-whitespace character after the marker's closing backslash. For "\mrk=120\ word",
        /// rtbPos becomes 120 and nwPos points at the "w".
        /// </summary>
        void NextMarkinMKString(string sBlock, int stPos, ref int rtbPos, out int nwPos)
        {
            int pos1, pos2;
            pos1 = sBlock.IndexOf("\\mrk=", stPos, StringComparison.InvariantCultureIgnoreCase);
            // With no further "\mrk=" the rest of the block is copied as it is and the offset stays.
            if (pos1 < 0)
            {
                nwPos = sBlock.Length;
                return;
            }
            // Skips the five characters of "\mrk=", so pos1 starts the number.
            pos1 += 5;
            pos2 = sBlock.IndexOf("\\", pos1);
            // Takes the position that follows "\mrk=" as the control offset of the next word, up
            // to the next backslash.
            rtbPos = Convert.ToInt32(sBlock.Substring(pos1, pos2 - pos1));
            // Skips whitespace after the marker, so the next chunk starts on a word.
            for (nwPos = pos2 + 1; nwPos < sBlock.Length; nwPos++)
            {
                if (!IsWhiteSpace(sBlock[nwPos]))
                    break;
            }
        }



        /// <summary>
        /// Finds the reading unit around the caret as an inclusive range. For a sentence it takes
        /// the paragraph text, finds the sentence around the caret's offset in it, and shifts the
        /// offsets back by the paragraph start. The caret is read first because
        /// GetCurrentTextParagraph moves the selection. For line and paragraph units it returns
        /// false when no readable one is found in either direction.
        /// </summary>
        bool GetCurrentUnit(out int stPos, out int ndPos)
        {
            int iCaretSt = this.SelectionStart;
            if (_ReadingUnit == LRTBReadingUnit.ByLine)
                return GetCurrentTextLine(out stPos, out ndPos);
            if (_ReadingUnit == LRTBReadingUnit.ByDocument)
            {
                stPos = 0;
                ndPos = this.TextLength - 1;
                return true;
            }
            if (!GetCurrentTextParagraph(out stPos, out ndPos))
                return false;
            if (_ReadingUnit == LRTBReadingUnit.ByParagraph)
                return true;
            string sPar = GetDelimitedText(stPos, ndPos);
            int snStPos, snNdPos;
            // The caret's offset inside the paragraph; GetCurrentSentence clamps it when it falls
            // outside.
            GetCurrentSentence(sPar, iCaretSt - stPos, out snStPos, out snNdPos);
            ndPos = snNdPos + stPos;
            stPos = snStPos + stPos;

            return true;
        }

        /// <summary>
        /// Finds the sentence around offset stPos in sPar as inclusive offsets. The start is the
        /// first character after the whitespace that follows the last qualified ending before
        /// stPos, or 0 if there is none. The end is the next qualified ending at or after stPos,
        /// extended over following non-whitespace such as a closing quote, or the paragraph's last
        /// character. In "Hi there. Go now.", an offset of 11 gives 10 to 16, "Go now.".
        /// </summary>
        void GetCurrentSentence(string sPar, int stPos, out int stLPos, out int ndLPos)
        {
            char[] lastStopPunc = { '.', '!', '?', '\xbf' };
            // Out-of-range offsets are clamped to the paragraph.
            if (stPos < 0)
                stPos = 0;
            if (stPos >= sPar.Length)
                stPos = sPar.Length - 1;
            //Back up to a period. Look for previous sentence
            for (stLPos = stPos - 1; stLPos > 0; stLPos--)
            {
                // LastIndexOfAny searches back from stLPos inclusive; the loop's decrement skips
                // past a match that does not qualify.
                stLPos = sPar.LastIndexOfAny(lastStopPunc, stLPos);
                if (stLPos < 0)
                    break;
                if (QualifiedSentenceEnding(sPar, stLPos))
                    break;
            }
            if (stLPos < 0)
                stLPos = 0;
            else
            {
                // Steps past the punctuation and any characters glued to it, up to and including
                // the first whitespace. From the period at 8 in "Hi there. Go now." it stops at
                // 10.
                while (stLPos < sPar.Length - 1)
                {
                    if (IsWhiteSpace(sPar[stLPos]))
                    {
                        stLPos++;
                        break;
                    }
                    stLPos++;
                }
            }
            ndLPos = stPos;
            while (ndLPos < sPar.Length)
            {
                // Each match that does not qualify is stepped past, so the search continues to the
                // right.
                ndLPos = sPar.IndexOfAny(lastStopPunc, ndLPos);
                if (ndLPos < 0)
                    break;
                if (QualifiedSentenceEnding(sPar, ndLPos))
                    break;
                ndLPos++;
            }
            if ((ndLPos < 0) || (ndLPos >= sPar.Length))
            {
                ndLPos = sPar.Length - 1;
                return;
            }
            // Extends the end over characters glued to the punctuation, stopping before
            // whitespace; the limit keeps ndLPos + 1 inside the string.
            while (ndLPos < sPar.Length - 2)
            {
                if (IsWhiteSpace(sPar[ndLPos + 1]))
                    break;
                ndLPos++;
            }
        }

        /// <summary>
        /// Decides whether the punctuation at puncPos ends a sentence. It must be followed only by
        /// closing quotes or brackets up to whitespace or the end. No period may come before it in
        /// the same word, so "U.S." is not an ending at its last period. It must be at index 3 or
        /// later, and the text ending at it may not be "Mr.", "Ms.", "Dr.", "St." or "Mrs.",
        /// compared case-sensitively. "Hi. There" is not split, because its period is at index 2.
        /// </summary>
        bool QualifiedSentenceEnding(string sPar, int puncPos)
        {
            int last = sPar.Length;
            // Any character other than the listed closers, before whitespace or the end, means the
            // punctuation sits inside a token such as "3.14" and is not an ending.
            for (int i = puncPos + 1; i < last; i++)
            {
                Char chk = sPar[i];
                if (IsWhiteSpace(chk))
                    break;
                switch (chk)
                {
                    case '\"':
                    case '\'':
                    case '\xbb':  //Double right arrow
                    case '\x92':  //single right quote
                    case '\x94':  //Double right quote
                    case '\x9b':  //Single right arrow
                    case ')':
                    case ']':
                    case '}':
                        {
                            break;
                        }
                    default:
                        {
                            return false;
                        }
                }
            }
            //If the "sentence searched to the left first comes to a period,
            //then this is the end of a sentence with a non-standard
            //ending punctuation, so it is not a sentence ending.  
            int firstDot = -1;
            // Walks back through the same word looking for an earlier period.
            for (int i = puncPos - 1; i >= 0; i--)
            {
                Char chk = sPar[i];
                if (IsWhiteSpace(chk))
                    break;
                if (chk == '.')
                {
                    firstDot = i;
                    break;
                }
            }
            if (firstDot != -1)
                return false;
            //Mr. smith. ... 
            if (puncPos < 3)
                return false;
            // Compares the three characters ending at the punctuation, such as "Mr." in "Mr.
            // Smith".
            if (string.Compare(sPar.Substring(puncPos - 2, 3), "Mr.") == 0)
                return false;
            if (string.Compare(sPar.Substring(puncPos - 2, 3), "Ms.") == 0)
                return false;
            if (string.Compare(sPar.Substring(puncPos - 2, 3), "Dr.") == 0)
                return false;
            if (string.Compare(sPar.Substring(puncPos - 2, 3), "St.") == 0)
                return false;
            if (string.Compare(sPar.Substring(puncPos - 3, 4), "Mrs.") == 0)
                return false;
            return true;
        }

        /// <summary>
        /// Finds the control line around the caret that has readable text, as an inclusive range
        /// with trailing whitespace trimmed. The first pass uses the caret's own line. If that line
        /// is blank, later passes go forward through ForwardForUnit and, once that fails, backward
        /// through BackUpForUnit; both leave the selection on the word they reach, and the line
        /// under that selection is tested next. Returns false when both directions run out.
        /// </summary>
        bool GetCurrentTextLine(out int stLinPos, out int ndLinPos)
        {
            bool bForwardSearching = true;
            bool bBackwardSearching = true;
            int stPosSearchingFrom;
            int ndPosSearchingFrom = stPosSearchingFrom = this.SelectionStart;
            stLinPos = 0;
            ndLinPos = 0;
            while (true)
            {
                if (bForwardSearching)
                {
                    int junk = this.SelectionStart;
                }
                else if (bBackwardSearching)
                {
                    if (ForwardForUnit(ndPosSearchingFrom))
                    {
                        int junk = this.SelectionStart;
                    }
                    else
                    {
                        bBackwardSearching = false;
                        if (BackUpForUnit(stPosSearchingFrom))
                        {
                            int junk = this.SelectionStart;
                        }
                        else
                            return false;
                    }
                }
                else  //Only forward search returned false, back up
                {
                    if (BackUpForUnit(stPosSearchingFrom))
                    {
                        int junk = this.SelectionStart;
                    }
                    else
                        return false;
                }
                // GetFirstCharIndexFromLine returns -1 past the last line, so the end goes
                // negative there and is replaced by the last character of the text.
                stPosSearchingFrom = GetFirstCharIndexOfCurrentLine();
                int curLineNum = GetLineFromCharIndex(stPosSearchingFrom);
                ndPosSearchingFrom = GetFirstCharIndexFromLine(curLineNum + 1) - 1;
                if (ndPosSearchingFrom < 0)
                    ndPosSearchingFrom = this.TextLength - 1;
                // A range of one character or less is treated as blank, and the search moves on.
                if (ndPosSearchingFrom > stPosSearchingFrom)
                {
                    string sLine = GetDelimitedText(stPosSearchingFrom, ndPosSearchingFrom);
                    // Trims trailing whitespace, so the range ends on the line's last visible
                    // character.
                    for (; ndPosSearchingFrom >= stPosSearchingFrom; ndPosSearchingFrom--)
                    {
                        if (!IsWhiteSpace(sLine[ndPosSearchingFrom - stPosSearchingFrom]))
                            break;
                    }
                    if (StringLooksReadable(sLine))
                    {
                        stLinPos = stPosSearchingFrom;
                        ndLinPos = ndPosSearchingFrom;
                        break;
                    }
                }
                bForwardSearching = false;
            }
            return true;
        }

        /// <summary>
        /// Finds the paragraph around the caret that has readable text, with the same
        /// forward-then-backward search as GetCurrentTextLine. The end is the character before the
        /// next CR, LF or vertical tab; the start follows the last CR or LF before the search
        /// point, found by FindParaMarkBefore. In "ab\ncd\nef", a caret at 4 gives 3 to 4, "cd",
        /// with neither mark included.
        /// </summary>
        bool GetCurrentTextParagraph(out int stParPos, out int ndParPos)
        {
            stParPos = 0;
            ndParPos = 0;
            char[] VTorCR = { '\xb', '\xd', '\xa' };
            int stPosSearchingFrom;
            int stParFound;
            int nxtStPosSearchingFrom = stParFound = this.SelectionStart;
            bool bForwardSearching = true;
            bool bBackwardSearching = true;

            while (true)
            {
                if (bForwardSearching)
                    stPosSearchingFrom = this.SelectionStart;
                else if (bBackwardSearching)
                {
                    if (ForwardForUnit(nxtStPosSearchingFrom))
                        stPosSearchingFrom = this.SelectionStart;
                    else
                    {
                        bBackwardSearching = false;
                        if (BackUpForUnit(stParFound))
                            stPosSearchingFrom = this.SelectionStart;
                        else
                            return false;
                    }
                }
                else  //Only forward search returned false, back up
                {
                    if (BackUpForUnit(stParFound))
                        stPosSearchingFrom = this.SelectionStart;
                    else
                        return false;
                }
                // The paragraph ends just before the next mark, or at the last character when no
                // mark follows.
                nxtStPosSearchingFrom = Find(VTorCR, stPosSearchingFrom);
                if (nxtStPosSearchingFrom < 0)
                    nxtStPosSearchingFrom = this.TextLength - 1;
                else
                    nxtStPosSearchingFrom--;

                if (stPosSearchingFrom == 0)
                    stParFound = 0;
                else
                {
                    // FindParaMarkBefore finds the mark that ends the previous paragraph, and this
                    // paragraph starts one past it.
                    stParFound = FindParaMarkBefore(stPosSearchingFrom);
                    if (stParFound < 0)
                        stParFound = 0;
                    else
                        stParFound++;
                }

                string sPar = GetDelimitedText(stParFound, nxtStPosSearchingFrom);
                if (StringLooksReadable(sPar))
                {
                    stParPos = stParFound;
                    ndParPos = nxtStPosSearchingFrom;
                    break;
                }
                // Later passes move away from the caret, forward first.
                bForwardSearching = false;
            }
            return true;
        }

        /// <summary>
        /// Scans back from stPos for the first non-whitespace character reached after at least one
        /// whitespace, the last character of the previous word, and returns whether one exists.
        /// GetDelimitedText leaves the selection on each character examined, so on success the
        /// selection sits on that character; DoRewind and the unit searches rely on this. In "one
        /// two" from 4 it stops at 2.
        /// </summary>
        bool BackUpForUnit(int stPos)
        {
            bool bReadable = false;
            bool bFoundWS = false;
            while (stPos > 0)
            {
                stPos--;
                string s = GetDelimitedText(stPos, stPos); //Will be one char
                if (IsWhiteSpace(s[0]))
                    bFoundWS = true;
                else
                {
                    if (bFoundWS)
                    {
                        bReadable = true;
                        break;
                    }
                }
            }
            if (bReadable)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Mirror of BackUpForUnit: scans forward from ndPos for the first character of the next
        /// word after whitespace, and on success leaves the selection on it. In "one two", from 2
        /// it stops at 4; from 4 it finds nothing and returns false.
        /// </summary>
        bool ForwardForUnit(int ndPos)
        {
            int TextLast = this.TextLength - 1;
            bool bReadable = false;
            bool bFoundWS = false;
            while (ndPos < TextLast)
            {
                ndPos++;
                string s = GetDelimitedText(ndPos, ndPos); //Will be one char
                if (IsWhiteSpace(s[0]))
                    bFoundWS = true;
                else
                {
                    if (bFoundWS)
                    {
                        bReadable = true;
                        break;
                    }
                }
            }
            if (bReadable)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Returns the inclusive range stPos..ndPos by selecting it, so (5, 9) gives five
        /// characters and stPos greater than ndPos gives "". It changes the user's selection:
        /// callers save and restore it, and some rely on where it is left.
        /// </summary>
        string GetDelimitedText(int stPos, int ndPos)
        {
            if (stPos > ndPos)
                return "";
            // Under Mono a selection set over the last one can come back wrong (an empty line's break
            // as "") unless the last one is cleared first.
            this.SelectionLength = 0;
            this.SelectionStart = stPos;
            this.SelectionLength = ndPos - stPos + 1;
            return this.SelectedText;
        }

        // A paragraph ends with CR, or with LF where lines end with LF alone (as under Mono).
        static readonly char[] ParaMarks = { '\r', '\n' };

        /// <summary>The position of the last paragraph mark before end, or -1.</summary>
        int FindParaMarkBefore(int end)
        {
            // Searches backward over 0..end for each mark separately. Max picks the nearer one,
            // and -1 comes back only when neither is found.
            return Math.Max(Find("\r", 0, end, RichTextBoxFinds.Reverse), Find("\n", 0, end, RichTextBoxFinds.Reverse));
        }

        /// <summary>
        /// Builds the text of an inclusive range from the Lines array without touching the
        /// selection, counting one character per line break and joining spanned lines with '\n'.
        /// With Lines ["ab", "cd"], the range 1 to 3 gives "b\nc". ReportChangedSelection uses it
        /// so the selection being reported stays put.
        /// </summary>
        string GetDelimitedTextFromLines(int stPos, int ndPos)
        {
            StringBuilder sb = new StringBuilder();
            int start = 0;
            foreach (string l in this.Lines)
            {
                // ndl is the offset one past the line's last character, where its line break sits.
                int ndl = start + l.Length;
                if (stPos < ndl)
                {
                    int s = stPos - start;
                    if (s < 0)
                        s = 0;
                    int d = ndPos - start;
                    bool bMore = true;
                    // bMore stays true when the range ends inside this line, and that stops the
                    // walk.
                    if (d > (l.Length - 1))
                    {
                        bMore = false;
                        d = l.Length - 1;
                    }
                    sb.Append(l.Substring(s, d - s + 1));
                    if (bMore)
                        break;
                    sb.Append('\n');
                }
                else if (ndPos < start)
                    break;
                start = ndl + 1;
            }
            return sb.ToString();
        }

        void LockDisplay()
        {
            // The first lock turns painting off; nested locks only add to the count.
            if (iDisplayLockCount == 0)
                SendMessage(this.Handle, WM_SETREDRAW, false, 0);
            iDisplayLockCount++;
        }

        /// <summary>
        /// Each LockDisplay must be matched on every return path, since painting stays off until
        /// the count is back to zero. The last unlock turns painting on, and Refresh repaints once.
        /// The count never goes below zero.
        /// </summary>
        void UnlockDisplay()
        {
            if (iDisplayLockCount > 0)
                iDisplayLockCount--;
            if (iDisplayLockCount == 0)
            {
                SendMessage(this.Handle, WM_SETREDRAW, true, 0);
                this.Refresh();
            }
        }

        /// <summary>
        /// Paints the recorded range back in the control's ForeColor and BackColor and restores the
        /// selection. The recorded range is kept, so a second call repaints the same characters.
        /// </summary>
        void UnhighlightWord()
        {
            if ((stPosHighlight < 0) || (ndPosHighlight < 0))
                return;
            LockDisplay();
            int iSavedStartPos = this.SelectionStart;
            int iSavedSelectionLength = this.SelectionLength;
            this.SelectionStart = stPosHighlight;
            this.SelectionLength = ndPosHighlight - stPosHighlight + 1;
            this.SelectionColor = this.ForeColor;
            this.SelectionBackColor = this.BackColor;
            this.SelectionStart = iSavedStartPos;
            this.SelectionLength = iSavedSelectionLength;
            UnlockDisplay();
        }

        /// <summary>
        /// Same as HighlightNextWord, but marks the word that GetPreviousWord finds before nxtPos.
        /// </summary>
        void HighlightPreviousWord(int nxtPos)
        {
            int iSavedStartPos = this.SelectionStart;
            int iSavedSelectionLength = this.SelectionLength;
            LockDisplay();
            UnhighlightWord();
            this.SelectionStart = nxtPos;
            int iWSt, iWNdPos;
            if (GetPreviousWord(out iWSt, out iWNdPos))
            {
                this.SelectionStart = iWSt;
                this.SelectionLength = iWNdPos - iWSt + 1;
                this.SelectionColor = _HighColor;
                this.SelectionBackColor = _HiBkColor;
                stPosHighlight = iWSt;
                ndPosHighlight = iWNdPos;
            }
            this.SelectionStart = iSavedStartPos;
            this.SelectionLength = iSavedSelectionLength;
            UnlockDisplay();
        }

        /// <summary>
        /// Scans back from the character before the caret; a word counts only after some whitespace
        /// has been passed, so a word touching the caret is skipped. With the caret right after
        /// "two" in "one two", it returns 0 to 2, "one". ReportLastWordInLine places the selection
        /// at the start of the next line so that this search returns the last word of the caret's
        /// line.
        /// </summary>
        bool GetPreviousWord(out int stPos, out int ndPos)
        {
            bool bFoundWs = false;
            bool bFoundWord = false;
            int i = this.SelectionStart - 1;
            stPos = ndPos = 0;
            for (; i >= 0; i--)
            {
                string s = GetDelimitedText(i, i);
                if (IsWhiteSpace(s[0]))
                {
                    if (bFoundWord)
                        break;
                    else
                        bFoundWs = true;
                }
                else if (bFoundWs)
                {
                    if (!bFoundWord)
                    {
                        bFoundWord = true;
                        ndPos = i;
                    }
                    stPos = i;
                }
            }
            return bFoundWord;
        }

        /// <summary>
        /// Returns the run of non-whitespace characters ending just before the caret. It is false
        /// when the caret is at the start or follows whitespace. OnKeyPress uses it to echo a word
        /// as the whitespace after it is typed.
        /// </summary>
        bool GetPrevWordForEcho(out int stPos, out int ndPos)
        {
            bool bFoundWord = false;
            int i = this.SelectionStart - 1;
            stPos = ndPos = 0;
            for (; i >= 0; i--)
            {
                string s = GetDelimitedText(i, i);
                if (IsWhiteSpace(s[0]))
                    break;
                if (!bFoundWord)
                {
                    bFoundWord = true;
                    ndPos = i;
                }
                stPos = i;
            }
            return bFoundWord;
        }

        /// <summary>
        /// Returns the last word in the text, skipping trailing whitespace; in "hi there \r" it is
        /// "there".
        /// </summary>
        bool GetLastWord(out int stPos, out int ndPos)
        {
            bool bFoundWord = false;
            int i = this.TextLength - 1;
            stPos = ndPos = 0;
            for (; i > 0; i--)
            {
                string s = GetDelimitedText(i, i);
                if (IsWhiteSpace(s[0]))
                {
                    if (!bFoundWord)
                        continue;
                    break;
                }
                if (!bFoundWord)
                {
                    bFoundWord = true;
                    ndPos = i;
                }
                stPos = i;
            }
            return bFoundWord;
        }

        /// <summary>
        /// Moves the highlight to the word at or after nxtPos, painting it in HighColor on
        /// HiBkColor and recording its range, then restores the selection. With no word there, the
        /// old word is still unpainted, but its range stays recorded.
        /// </summary>
        void HighlightNextWord(int nxtPos)
        {
            int iSavedStartPos = this.SelectionStart;
            int iSavedSelectionLength = this.SelectionLength;
            LockDisplay();
            UnhighlightWord();
            this.SelectionStart = nxtPos;
            int iWSt, iWNdPos;
            if (GetNextWord(out iWSt, out iWNdPos))
            {
                this.SelectionStart = iWSt;
                this.SelectionLength = iWNdPos - iWSt + 1;
                this.SelectionColor = _HighColor;
                this.SelectionBackColor = _HiBkColor;
                stPosHighlight = iWSt;
                ndPosHighlight = iWNdPos;
            }
            this.SelectionStart = iSavedStartPos;
            this.SelectionLength = iSavedSelectionLength;
            UnlockDisplay();
        }

        /// <summary>
        /// Returns the first word at or after the selection start, skipping leading whitespace; in
        /// "the cat", a selection start of 3 gives 4 to 6. It is false when only whitespace
        /// follows, leaving both ends at 0.
        /// </summary>
        bool GetNextWord(out int stPos, out int ndPos)
        {
            bool bFoundWord = false;
            int i = this.SelectionStart;
            stPos = ndPos = 0;
            for (; i < this.TextLength; i++)
            {
                string s = GetDelimitedText(i, i);
                if (IsWhiteSpace(s[0]))
                {
                    if (!bFoundWord)
                        continue;
                    break;
                }
                if (!bFoundWord)
                {
                    bFoundWord = true;
                    stPos = i;
                }
                ndPos = i;
            }
            return bFoundWord;
        }

        /// <summary>
        /// Moves the caret to a bookmark only when the bookmark lies on another line than the
        /// caret, so without word tracking the caret follows reading line by line.
        /// </summary>
        void ChangeCursorIfNewLine(int bm)
        {
            int oldLine = GetLineFromCharIndex(SelectionStart);
            int newLine = GetLineFromCharIndex(bm);
            if (oldLine == newLine)
                return;
            int stNewLinPos = GetFirstCharIndexFromLine(newLine);
            if (bm >= stNewLinPos)
                this.SelectionStart = bm;
        }

        /// <summary>
        /// Speaks the line below the caret's line, finding its end by testing the characters after
        /// its first until the line index changes. A blank line, or one holding only LF, is spoken
        /// as MsgNewLine. On the last line nothing is spoken, and the selection is restored.
        /// </summary>
        void ReportNextLine()
        {
            LockDisplay();
            int iSavedStartPos = this.SelectionStart;
            int iSavedSelectionLength = this.SelectionLength;
            int curCharLine = GetLineFromCharIndex(SelectionStart);
            if (GetLineFromCharIndex(TextLength - 1) > curCharLine)
            {
                curCharLine++;
                int stLinPos = GetFirstCharIndexFromLine(curCharLine);
                int ndLinPos;
                for (ndLinPos = stLinPos + 1; ndLinPos < TextLength; ndLinPos++)
                {
                    if (GetLineFromCharIndex(ndLinPos) != curCharLine)
                        break;
                }
                ndLinPos--;
                string lineRead = GetDelimitedText(stLinPos, ndLinPos);
                if ((lineRead == "\n") || (lineRead == ""))
                    SaySomething(_MsgNewLine);
                else
                    SaySomething(lineRead);
            }
            this.SelectionStart = iSavedStartPos;
            this.SelectionLength = iSavedSelectionLength;
            UnlockDisplay();
        }

        /// <summary>
        /// Speaks the paragraph after the next CR or LF at or past the caret, up to and including
        /// its own mark or to the end of the text. Unreadable text gives MsgNewLine, and with no
        /// mark ahead nothing is spoken.
        /// </summary>
        void ReportNextPara()
        {
            LockDisplay();
            int iSavedStartPos = this.SelectionStart;
            int iSavedSelectionLength = this.SelectionLength;
            // Find with a character array returns the first CR or LF at or after the caret.
            int stParPos = Find(ParaMarks, this.SelectionStart);
            if (stParPos >= 0)
            {
                stParPos++;
                int ndParPos = Find(ParaMarks, stParPos);
                if (ndParPos < 0)
                    ndParPos = this.TextLength - 1;
                string sPar = GetDelimitedText(stParPos, ndParPos);
                if (StringLooksReadable(sPar))
                    SaySomething(sPar);
                else
                    SaySomething(_MsgNewLine);
            }
            this.SelectionStart = iSavedStartPos;
            this.SelectionLength = iSavedSelectionLength;
            UnlockDisplay();
        }

        /// <summary>
        /// Mirror of ReportNextLine for the line above; nothing is spoken on the first line.
        /// </summary>
        void ReportPrevLine()
        {
            LockDisplay();
            int iSavedStartPos = this.SelectionStart;
            int iSavedSelectionLength = this.SelectionLength;
            int curCharLine = GetLineFromCharIndex(SelectionStart);
            if (curCharLine > 0)
            {
                curCharLine--;
                int stLinPos = GetFirstCharIndexFromLine(curCharLine);
                int ndLinPos;
                for (ndLinPos = stLinPos + 1; ndLinPos < TextLength; ndLinPos++)
                {
                    if (GetLineFromCharIndex(ndLinPos) != curCharLine)
                        break;
                }
                ndLinPos--;
                string lineRead = GetDelimitedText(stLinPos, ndLinPos);
                if ((lineRead == "\n") || (lineRead == ""))
                    SaySomething(_MsgNewLine);
                else
                    SaySomething(lineRead);
            }
            this.SelectionStart = iSavedStartPos;
            this.SelectionLength = iSavedSelectionLength;
            UnlockDisplay();
        }

        /// <summary>
        /// Speaks the paragraph holding the caret when the caret is past its start, or the previous
        /// paragraph when the caret is at a paragraph start. In "ab\ncd", a caret at 4 finds the
        /// mark at 2, starts at 3 and speaks "cd". At a paragraph start, the end becomes the mark
        /// just before the caret and the start becomes the mark before that, or 0.
        /// </summary>
        void ReportPrevPara()
        {
            LockDisplay();
            int iSavedStartPos = this.SelectionStart;
            int iSavedSelectionLength = this.SelectionLength;

            int stParPos = FindParaMarkBefore(this.SelectionStart);
            // A mark found after the caret is ignored, and the paragraph is taken to start at 0.
            if (stParPos < 0 || (stParPos > iSavedStartPos))
                stParPos = 0;
            else
                stParPos++;
            int ndParPos;
            if (stParPos != iSavedStartPos)
            {
                ndParPos = Find(ParaMarks, stParPos);
                if (ndParPos < 0)
                    ndParPos = this.TextLength - 1;
            }
            else
            {
                // At a paragraph start, the previous paragraph ends at the mark just before the
                // caret.
                ndParPos = stParPos - 1;
                if (ndParPos > 0)
                    stParPos = FindParaMarkBefore(ndParPos);
                if (stParPos < 0)
                    stParPos = 0;
            }

            if (ndParPos >= stParPos)
            {
                if (ndParPos >= 0)
                {
                    String sPar = GetDelimitedText(stParPos, ndParPos);

                    if (StringLooksReadable(sPar))
                        SaySomething(sPar);
                    else
                        SaySomething(_MsgNewLine);
                }
            }
            this.SelectionStart = iSavedStartPos;
            this.SelectionLength = iSavedSelectionLength;
            UnlockDisplay();
        }

        /// <summary>
        /// Speaks the last word on the caret's line. The line's end is found by testing characters
        /// for a change of line index. On the last line GetLastWord is used; otherwise
        /// GetPreviousWord runs from the next line's start. If no word is found, or the word lies
        /// on another line, the line is blank and MsgNewLine is spoken.
        /// </summary>
        void ReportLastWordInLine()
        {
            LockDisplay();
            int iSavedStartPos = this.SelectionStart;
            int iSavedSelectionLength = this.SelectionLength;
            int curLineNum = GetLineFromCharIndex(SelectionStart);
            SelectionStart = GetFirstCharIndexOfCurrentLine();
            int ndLinPos;
            for (ndLinPos = SelectionStart + 1; ndLinPos < TextLength; ndLinPos++)
            {
                if (GetLineFromCharIndex(ndLinPos) != curLineNum)
                    break;
            }
            int stPos, ndPos;
            bool bGotOne = false;
            // ndLinPos reaching TextLength means the caret's line is the last one.
            if (ndLinPos >= TextLength)
                bGotOne = GetLastWord(out stPos, out ndPos);
            else
            {
                this.SelectionStart = ndLinPos;
                bGotOne = GetPreviousWord(out stPos, out ndPos);
            }

            if ((!bGotOne) || (GetLineFromCharIndex(ndPos) != curLineNum))
                SaySomething(_MsgNewLine);
            else
            {
                string s = GetDelimitedText(stPos, ndPos);
                SaySomething(s);
            }

            this.SelectionStart = iSavedStartPos;
            this.SelectionLength = iSavedSelectionLength;
            UnlockDisplay();
        }

        /// <summary>
        /// Speaks the last word of the text. MsgNewLine is spoken instead when there is no word, or
        /// when the word is not on the last line, as when the text ends with a blank line.
        /// </summary>
        void ReportLastWord()
        {
            LockDisplay();
            int iSavedStartPos = this.SelectionStart;
            int iSavedSelectionLength = this.SelectionLength;
            int stPos, ndPos;
            if (!GetLastWord(out stPos, out ndPos))
                SaySomething(_MsgNewLine);
            else if (GetLineFromCharIndex(stPos) != GetLineFromCharIndex(TextLength - 1))
                SaySomething(_MsgNewLine);
            else
            {
                string s = GetDelimitedText(stPos, ndPos);
                SaySomething(s);
            }
            this.SelectionStart = iSavedStartPos;
            this.SelectionLength = iSavedSelectionLength;
            UnlockDisplay();
        }

        /// <summary>
        /// Speaks the first word on the caret's line, or MsgNewLine when the first word after the
        /// line start lies on a later line, as for a blank line.
        /// </summary>
        void ReportFirstWordInLine()
        {
            LockDisplay();
            int iSavedStartPos = this.SelectionStart;
            int iSavedSelectionLength = this.SelectionLength;
            SelectionStart = GetFirstCharIndexOfCurrentLine();
            int curLineNum = GetLineFromCharIndex(SelectionStart);
            int stPos, ndPos;
            GetNextWord(out stPos, out ndPos);
            if (GetLineFromCharIndex(ndPos) != curLineNum)
                SaySomething(_MsgNewLine);
            else
            {
                string s = GetDelimitedText(stPos, ndPos);
                SaySomething(s);
            }
            this.SelectionStart = iSavedStartPos;
            this.SelectionLength = iSavedSelectionLength;
            UnlockDisplay();
        }

        /// <summary>
        /// Same as ReportFirstWordInLine, for the first line of the text.
        /// </summary>
        void ReportFirstWord()
        {
            LockDisplay();
            int iSavedStartPos = this.SelectionStart;
            int iSavedSelectionLength = this.SelectionLength;
            SelectionStart = 0;
            int curLineNum = GetLineFromCharIndex(SelectionStart);
            int stPos, ndPos;
            GetNextWord(out stPos, out ndPos);
            if (GetLineFromCharIndex(ndPos) != curLineNum)
                SaySomething(_MsgNewLine);
            else
            {
                string s = GetDelimitedText(stPos, ndPos);
                SaySomething(s);
            }
            this.SelectionStart = iSavedStartPos;
            this.SelectionLength = iSavedSelectionLength;
            UnlockDisplay();
        }

        /// <summary>
        /// Speaks the character one past the caret: the one beside the caret once it has moved
        /// right, or once the character at it has been deleted.
        /// </summary>
        void ReportNextChar()
        {
            LockDisplay();
            int iSavedStartPos = this.SelectionStart;
            int iSavedSelectionLength = this.SelectionLength;
            // The index must name an existing character, so a caret at or past the last index
            // speaks nothing.
            if (iSavedStartPos < this.TextLength - 1)
            {
                this.SelectionStart = iSavedStartPos + 1;
                this.SelectionLength = 1;
                string s = this.SelectedText;
                ReportChar(s[0]);
            }
            this.SelectionStart = iSavedStartPos;
            this.SelectionLength = iSavedSelectionLength;
            UnlockDisplay();
        }
        /// <summary>
        /// Runs at key up after Ctrl+Right. When the character before the caret is not whitespace,
        /// the caret moves forward to the start of the next word, stopping at a line break; in "ab
        /// cd", a caret at 1 moves to 3. Otherwise the selection is restored unchanged.
        /// </summary>
        void FixGoofyWordForward()
        {
            if ((this.TextLength == 0) || (this.SelectionStart == 0))
                return;
            LockDisplay();
            int iSavedStartPos = this.SelectionStart;
            int iSavedSelectionLength = this.SelectionLength;
            this.SelectionStart--;
            this.SelectionLength = 1;
            //Control-rights only go forward without find-the-start of it move
            if (!IsWhiteSpace(this.SelectedText[0]))
            {
                bool wsFound = false;
                for (int i = iSavedStartPos; i < this.TextLength; i++)
                {
                    this.SelectionStart = i;
                    this.SelectionLength = 1;
                    if ((this.SelectedText == "\r") || (this.SelectedText == "\n"))
                        break;
                    if (IsWhiteSpace(this.SelectedText[0]))
                        wsFound = true;
                    else if (wsFound)
                        break;
                }

                this.SelectionLength = 0;
                UnlockDisplay();
                return;
            }
            this.SelectionStart = iSavedStartPos;
            this.SelectionLength = iSavedSelectionLength;
            UnlockDisplay();
        }


        /// <summary>
        /// Runs at key up after Ctrl+Left. Unless the caret is on a line break, when the character
        /// before it is not whitespace the caret moves back to just after the previous whitespace,
        /// the start of the word. In "ab cde", a caret at 5 moves to 3.
        /// </summary>
        void FixGoofyWordBackward()
        {
            if ((this.TextLength == 0) || (this.SelectionStart == 0))
                return;
            LockDisplay();
            int iSavedStartPos = this.SelectionStart;
            int iSavedSelectionLength = this.SelectionLength;
            // Selects the character at the caret; a line break there leaves the caret unchanged.
            this.SelectionLength = 1;
            if ((this.SelectedText != "\r") && (this.SelectedText != "\n"))
            {
                this.SelectionStart--;
                this.SelectionLength = 1;
                if (!IsWhiteSpace(this.SelectedText[0]))
                {
                    for (int i = this.SelectionStart - 1; i > 0; i--)
                    {
                        this.SelectionStart = i;
                        this.SelectionLength = 1;
                        if (IsWhiteSpace(this.SelectedText[0]))
                        {
                            this.SelectionStart++;
                            break;
                        }
                    }
                    this.SelectionLength = 0;
                    UnlockDisplay();
                    return;
                }
            }
            this.SelectionStart = iSavedStartPos;
            this.SelectionLength = iSavedSelectionLength;
            UnlockDisplay();
        }

        /// <summary>
        /// Returns MsgAllCaps when every character is uppercase and there are at least two, MsgCap
        /// when the first character is uppercase, and "" otherwise. The scan stops at the first
        /// character that is not uppercase, so bHasLetters is true only when the first character is
        /// uppercase. "ABC" gives MsgAllCaps, "A", "Abc" and "A1" give MsgCap, and "aBC" gives "".
        /// </summary>
        string GetCapPrefix(string strToCheck)
        {
            bool bAllCaps = true;
            bool bHasLetters = false;
            if (strToCheck.Length == 0)
                return "";
            bool bFirstCharCap = Char.IsUpper(strToCheck[0]);
            for (int i = 0; i < strToCheck.Length; i++)
            {
                if (!Char.IsUpper(strToCheck[i]))
                {
                    bAllCaps = false;
                    break;
                }
                bHasLetters = true;
            }
            if (bHasLetters)
            {
                if (bAllCaps)
                    if (strToCheck.Length > 1)
                        return _MsgAllCaps;
                if (bFirstCharCap)
                    return _MsgCap;
            }
            return "";
        }

        /// <summary>
        /// Speaks the word at or after the caret. When the caret sits on CR or LF it spells the
        /// line break instead, which SpellSomething turns into MsgNewLine. It does nothing on empty
        /// text.
        /// </summary>
        void ReportWord()
        {
            if (this.TextLength == 0)
                return;
            LockDisplay();
            int iSavedStartPos = this.SelectionStart;
            int iSavedSelectionLength = this.SelectionLength;
            // GetDelimitedText also leaves SelectionStart at the caret, where GetNextWord starts.
            string s = GetDelimitedText(this.SelectionStart, this.SelectionStart);
            if ((s == "\n") || (s == "\r"))
                ReportChar(s[0]);
            else
            {
                int stPos, ndPos;
                if (GetNextWord(out stPos, out ndPos))
                {
                    s = GetDelimitedText(stPos, ndPos);
                    SaySomething(s);
                }
            }
            this.SelectionStart = iSavedStartPos;
            this.SelectionLength = iSavedSelectionLength;
            UnlockDisplay();
        }

        /// <summary>
        /// Speaks the character just before the caret, the one Backspace removes or Left passes;
        /// nothing is spoken at the start.
        /// </summary>
        void ReportPrevChar()
        {
            LockDisplay();
            int iSavedStartPos = this.SelectionStart;
            int iSavedSelectionLength = this.SelectionLength;
            if (iSavedStartPos > 0)
            {
                this.SelectionStart = iSavedStartPos - 1;
                this.SelectionLength = 1;
                string s = this.SelectedText;
                ReportChar(s[0]);
            }
            this.SelectionStart = iSavedStartPos;
            this.SelectionLength = iSavedSelectionLength;
            UnlockDisplay();
        }

        /// <summary>
        /// Speaks the part of the selection that changed between key down and key up. A start moved
        /// left speaks newSt to oldSt - 1, and a start moved right speaks oldSt to newSt - 1. With
        /// the same start, a longer end speaks oldNd + 1 to newNd and a shorter one newNd + 1 to
        /// oldNd. From a caret at 10, Shift+Right gives start 10 and length 1, so only character 10
        /// is spoken; Shift+Left gives start 9 and speaks character 9.
        /// </summary>
        void ReportChangedSelection()
        {
            if ((keyDownSelectionStart == -1) || (keyDownSelectionLength == -1))
                return;
            int newSt = this.SelectionStart;
            // Ends are inclusive, so an empty selection has an end one before its start, such as
            // start 10 and end 9.
            int newNd = newSt + this.SelectionLength - 1;
            int oldSt = keyDownSelectionStart;
            int oldNd = oldSt + keyDownSelectionLength - 1;

            int iOldSt, iOldNd;
            if (newSt < oldSt)
            {
                iOldNd = oldSt - 1;
                iOldSt = oldSt = newSt;
            }
            else if (newSt > oldSt)
            {
                iOldNd = newSt - 1;
                iOldSt = oldSt;
            }
            else if (newNd > oldNd)
            {
                iOldSt = oldNd + 1;
                iOldNd = oldSt = newNd;
            }
            else if (newNd < oldNd)
            {
                iOldSt = newNd + 1;
                iOldNd = oldNd;
            }
            else //Don't report moves. Moves are not selections
            {
                iOldSt = iOldNd = -1;
            }

            string selRead;
            // -1 marks the case with nothing to speak. Unreadable changes, such as selecting only
            // a line break, are also silent.
            if (iOldSt >= 0)
            {
                selRead = GetDelimitedTextFromLines(iOldSt, iOldNd);
                if (StringLooksReadable(selRead))
                    SaySomething(selRead);
            }
            // Resetting means a later key up with nothing saved at key down says nothing.
            keyDownSelectionStart = -1;
            keyDownSelectionLength = -1;
        }
        /// <summary>
        /// Goes through SpellSomething, so a capital gets its prefix and CR or LF becomes
        /// MsgNewLine.
        /// </summary>
        void ReportChar(char c)
        {
            SpellSomething(c.ToString(), false);
        }

        /// <summary>
        /// System beep played by Forward, Repeat and Rewind when no unit is found.
        /// </summary>
        void Beep()
        {
            System.Media.SystemSounds.Beep.Play();
        }

        #endregion
    }
}
