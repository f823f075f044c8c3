// Stands in for the speech ActiveX control's wrapper (AxTTSLib.AxTTS): a plain Windows Forms control holding
// a few stand-in voices. Speaking writes "TTS: <text>" to standard output and raises the control's events
// (SpeechStarted, WordPosition and BookMark in text order, SpeechStopped) on the thread that made the control.
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace AxTTSLib
{
    public class _DTTSEvents_SpeechStartedEvent
    {
        public object voice;
        public _DTTSEvents_SpeechStartedEvent(object voice) { this.voice = voice; }
    }

    public class _DTTSEvents_SpeechStoppedEvent
    {
        public object voice;
        public _DTTSEvents_SpeechStoppedEvent(object voice) { this.voice = voice; }
    }

    public class _DTTSEvents_BookMarkEvent
    {
        public object voice;
        public int markNum;
        public _DTTSEvents_BookMarkEvent(object voice, int markNum) { this.voice = voice; this.markNum = markNum; }
    }

    public class _DTTSEvents_WordPositionEvent
    {
        public object voice;
        public int position;
        public _DTTSEvents_WordPositionEvent(object voice, int position) { this.voice = voice; this.position = position; }
    }

    public class _DTTSEvents_VisemeEvent
    {
        public object voice;
        public int duration;
        public int currentViseme;
        public int feature;
        public int nextViseme;

        public _DTTSEvents_VisemeEvent(object voice, int duration, int currentViseme, int feature, int nextViseme)
        {
            this.voice = voice;
            this.duration = duration;
            this.currentViseme = currentViseme;
            this.feature = feature;
            this.nextViseme = nextViseme;
        }
    }

    public delegate void _DTTSEvents_SpeechStartedEventHandler(object sender, _DTTSEvents_SpeechStartedEvent e);
    public delegate void _DTTSEvents_SpeechStoppedEventHandler(object sender, _DTTSEvents_SpeechStoppedEvent e);
    public delegate void _DTTSEvents_BookMarkEventHandler(object sender, _DTTSEvents_BookMarkEvent e);
    public delegate void _DTTSEvents_WordPositionEventHandler(object sender, _DTTSEvents_WordPositionEvent e);
    public delegate void _DTTSEvents_VisemeEventHandler(object sender, _DTTSEvents_VisemeEvent e);

    public class AxTTS : Control, ISupportInitialize
    {
        readonly StandInVoice[] voices;
        readonly StandInVoice audioFileVoice;
        // A window of the creating thread: the voices' events are posted through it, as the engine's were.
        readonly Control dispatcher = new Control();

        public AxTTS()
        {
            IntPtr unused = dispatcher.Handle;
            voices = new[]
            {
                new StandInVoice(this, "Mary", 1033, true),
                new StandInVoice(this, "Mike", 1033, false),
                new StandInVoice(this, "Claire", 1036, true),
            };
            audioFileVoice = new StandInVoice(this, "Audio File Player", 1033, true);
        }

        public event _DTTSEvents_SpeechStartedEventHandler SpeechStarted;
        public event _DTTSEvents_SpeechStoppedEventHandler SpeechStopped;
        public event _DTTSEvents_BookMarkEventHandler BookMark;
        public event _DTTSEvents_WordPositionEventHandler WordPosition;
        public event _DTTSEvents_VisemeEventHandler Viseme;

        /// <summary>The voices that applications may use: those not marked Ignore.</summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public TTSLib.VOICECOLLECTION Voices => new StandInVoiceCollection(Array.FindAll(voices, v => !v.Ignore));

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public TTSLib.VOICECOLLECTION AllVoices => new StandInVoiceCollection(voices);

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public TTSLib.voice AudioFileVoice => audioFileVoice;

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public AxHost.State OcxState { get; set; }

        public void BeginInit() { }
        public void EndInit() { }

        internal void Post(Action action)
        {
            if (dispatcher.IsDisposed) return;
            dispatcher.BeginInvoke(action);
        }

        internal void RaiseSpeechStarted(StandInVoice v) => SpeechStarted?.Invoke(this, new _DTTSEvents_SpeechStartedEvent(v));
        internal void RaiseSpeechStopped(StandInVoice v) => SpeechStopped?.Invoke(this, new _DTTSEvents_SpeechStoppedEvent(v));
        internal void RaiseBookMark(StandInVoice v, int mark) => BookMark?.Invoke(this, new _DTTSEvents_BookMarkEvent(v, mark));
        internal void RaiseWordPosition(StandInVoice v, int position) => WordPosition?.Invoke(this, new _DTTSEvents_WordPositionEvent(v, position));

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                foreach (StandInVoice v in voices) v.ShutUp();
                audioFileVoice.ShutUp();
                dispatcher.Dispose();
            }
            base.Dispose(disposing);
        }
    }
}
