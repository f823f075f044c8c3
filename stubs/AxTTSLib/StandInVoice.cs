// Stands in for the speech engine's voices, voice collections and referees behind the AxTTS control
// (078_TTSLib's voice, VOICECOLLECTION and RefereedVoice): utterances wait in one queue per voice, ordered
// by the priority of the referee that gave them, and are spoken one at a time through the control.
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Text;
using System.Text.RegularExpressions;
using TTSLib;

namespace AxTTSLib
{
    internal sealed class Utterance
    {
        public string Text;
        public StandInRefereedVoice Referee;
        public int Priority;
        public bool Cancelled;
    }

    public sealed class StandInVoice : voice
    {
        const int SampleRate = 22050;
        // A control word \name=value\ or \name\ in the text, or a word.
        static readonly Regex Token = new Regex(@"\\([A-Za-z]+)(?:=([^\\]*))?\\|\S+");

        readonly AxTTS owner;
        readonly List<Utterance> queue = new List<Utterance>();
        Utterance current;
        bool posted, paused;
        int emphasisMode;
        object emphasisValue;

        internal StandInVoice(AxTTS owner, string speakerName, int language, bool supportsFile)
        {
            this.owner = owner;
            SpeakerName = speakerName;
            Language = language;
            SupportsAudioDestinationFile = supportsFile;
        }

        public string SpeakerName { get; }
        public string Manufacturer => "Stand-in";
        public string ProductName => "Stand-in Voice";
        public int Language { get; }
        public int Pitch { get; set; } = 150;
        public int MinPitch => 50;
        public int MaxPitch => 250;
        /// <summary>Words per minute.</summary>
        public int Speed { get; set; } = 180;
        public int MinSpeed => 50;
        public int MaxSpeed => 400;
        public int Volume { get; set; } = 0xFFFF;
        public bool IsSpeaking => current != null || queue.Count > 0;
        public bool IsActive { get; private set; }
        public bool Ignore { get; set; }
        /// <summary>When the last event was raised, in milliseconds of the system's tick count.</summary>
        public int EventTime { get; private set; }
        /// <summary>0 speaks to the audio device; any other value to DestinationFile.</summary>
        public int DestinationDevice { get; set; }
        public string DestinationFile { get; set; } = "";
        public FILEFORMATTYPE FileFormat { get; set; } = FILEFORMATTYPE.FFT_WAV;
        public bool SupportsAudioDestinationFile { get; }

        public bool Activate()
        {
            IsActive = true;
            return true;
        }

        public void Speak(string text) => Enqueue(new Utterance { Text = text ?? "", Priority = int.MaxValue });

        public void ShutUp() => Stop(null);

        public void AudioPause() => paused = true;

        public void Pause() => paused = true;

        public void AudioResume()
        {
            paused = false;
            Schedule();
        }

        /// <summary>The text as its characters are said one by one.</summary>
        public string Spelling(string text) => Spell(text, false);

        /// <summary>As Spelling, with letters said as the words of the phonetic alphabet.</summary>
        public string PhoneticSpelling(string text) => Spell(text, true);

        public string Proofread(string text) => throw new NotSupportedException("Proofread is not used by the programs.");

        public void SetExtraNotifySinks(object notifySink, object bufNotifySink) => throw new NotSupportedException("Extra notify sinks are not used by the programs.");

        public void Mp3Cancel(int lValue) => throw new NotSupportedException("MP3 conversion is not used by the programs.");

        /// <summary>The text with the expanded kinds of punctuation said in words and the eliminated kinds left out
        /// (PunctuationTypes flags); expanded digits are said one by one.</summary>
        public string ConvertPunctuation(string text, int expandFlags, int eliminateFlags)
        {
            var sb = new StringBuilder();
            foreach (char c in text ?? "")
            {
                int kind = PunctuationKind(c);
                if ((eliminateFlags & kind) != 0)
                    continue;
                if ((expandFlags & kind) == 0)
                    sb.Append(c);
                else if (kind == (int)PunctuationTypes.pnDigits)
                    sb.Append(c).Append(' ');
                else
                    sb.Append(' ').Append(CharName(c)).Append(' ');
            }
            return Regex.Replace(sb.ToString(), " {2,}", " ").Trim();
        }

        public object Referee(int priority) => new StandInRefereedVoice(this, priority);

        /// <summary>Emphasis choices: 1 the engine's, 2 a lower pitch, 4 another voice (from Voices).</summary>
        public int GetEmphasisChoices(ref object Voices)
        {
            Voices = owner.Voices;
            return 1 | 2 | 4;
        }

        public void SetEmphasisMode(int choice, object arg)
        {
            if (choice != 0 && choice != 1 && choice != 2 && choice != 4)
                throw new ArgumentException("Unsupported emphasis choice.", nameof(choice));
            emphasisMode = choice;
            emphasisValue = arg;
        }

        public int GetEmphasisMode(ref object arg)
        {
            arg = emphasisValue;
            return emphasisMode;
        }

        internal void Enqueue(Utterance u)
        {
            int at = queue.FindIndex(q => q.Priority > u.Priority);
            queue.Insert(at < 0 ? queue.Count : at, u);
            Schedule();
        }

        /// <summary>Drops the utterances of referee (all when null), and cuts short the one being spoken.</summary>
        internal void Stop(StandInRefereedVoice referee)
        {
            queue.RemoveAll(u => referee == null || u.Referee == referee);
            if (current != null && (referee == null || current.Referee == referee))
                current.Cancelled = true;
        }

        internal bool IsSpeakingFor(StandInRefereedVoice referee) =>
            (current != null && current.Referee == referee) || queue.Exists(u => u.Referee == referee);

        void Schedule()
        {
            if (posted || paused || current != null || queue.Count == 0) return;
            posted = true;
            owner.Post(SpeakNext);
        }

        void SpeakNext()
        {
            posted = false;
            if (paused || current != null || queue.Count == 0) return;
            Utterance u = current = queue[0];
            queue.RemoveAt(0);
            var words = new List<string>();
            foreach (Match m in Token.Matches(u.Text))
                if (!m.Groups[1].Success) words.Add(m.Value);
            Console.WriteLine("TTS: " + string.Join(" ", words));
            Raise(() => owner.RaiseSpeechStarted(this));
            int spoken = 0;
            foreach (Match m in Token.Matches(u.Text))
            {
                if (u.Cancelled) break;
                if (!m.Groups[1].Success)
                {
                    spoken++;
                    Raise(() => owner.RaiseWordPosition(this, m.Index));
                }
                else if (m.Groups[1].Value.Equals("mrk", StringComparison.OrdinalIgnoreCase) && int.TryParse(m.Groups[2].Value, out int mark))
                    Raise(() => owner.RaiseBookMark(this, mark));
            }
            if (!string.IsNullOrEmpty(DestinationFile))
                WriteWave(DestinationFile, spoken);
            current = null;
            Raise(() => owner.RaiseSpeechStopped(this));
            Schedule();
        }

        void Raise(Action raise)
        {
            EventTime = Environment.TickCount;
            raise();
        }

        /// <summary>A 16-bit mono PCM WAV with a tone at the voice's pitch and volume for each word, at its speed.</summary>
        void WriteWave(string path, int wordCount)
        {
            double wordSeconds = 60.0 / Math.Max(Speed, 1);
            int toneSamples = (int)(SampleRate * wordSeconds * 0.6), gapSamples = (int)(SampleRate * wordSeconds * 0.4);
            int samples = wordCount * (toneSamples + gapSamples);
            double amplitude = 0.3 * short.MaxValue * Math.Min(Volume & 0xFFFF, 0xFFFF) / 0xFFFF;
            using (var w = new BinaryWriter(File.Create(path)))
            {
                w.Write(Encoding.ASCII.GetBytes("RIFF"));
                w.Write(36 + samples * 2);
                w.Write(Encoding.ASCII.GetBytes("WAVEfmt "));
                w.Write(16);
                w.Write((short)1);
                w.Write((short)1);
                w.Write(SampleRate);
                w.Write(SampleRate * 2);
                w.Write((short)2);
                w.Write((short)16);
                w.Write(Encoding.ASCII.GetBytes("data"));
                w.Write(samples * 2);
                for (int word = 0; word < wordCount; word++)
                {
                    for (int i = 0; i < toneSamples; i++)
                        w.Write((short)(amplitude * Math.Sin(2 * Math.PI * Pitch * 2 * i / SampleRate)));
                    for (int i = 0; i < gapSamples; i++)
                        w.Write((short)0);
                }
            }
        }

        static int PunctuationKind(char c)
        {
            if (char.IsDigit(c) && c < 128) return (int)PunctuationTypes.pnDigits;
            if (".!?;:,".IndexOf(c) >= 0) return (int)PunctuationTypes.pnSentence;
            if ("\"'`".IndexOf(c) >= 0) return (int)PunctuationTypes.pnQuotes;
            if ("()[]{}<>".IndexOf(c) >= 0) return (int)PunctuationTypes.pnBrackets;
            if (c > 127) return (int)PunctuationTypes.pnHighBitChars;
            if (char.IsPunctuation(c) || char.IsSymbol(c)) return (int)PunctuationTypes.pnSpecial;
            return 0;
        }

        static readonly string[] Phonetic =
        {
            "Alpha", "Bravo", "Charlie", "Delta", "Echo", "Foxtrot", "Golf", "Hotel", "India", "Juliet", "Kilo", "Lima", "Mike",
            "November", "Oscar", "Papa", "Quebec", "Romeo", "Sierra", "Tango", "Uniform", "Victor", "Whiskey", "X-ray", "Yankee", "Zulu",
        };

        static string Spell(string text, bool phonetic)
        {
            var parts = new List<string>();
            foreach (char c in text ?? "")
            {
                char u = char.ToUpperInvariant(c);
                parts.Add(phonetic && u >= 'A' && u <= 'Z' ? Phonetic[u - 'A'] : CharName(c));
            }
            return string.Join(" ", parts);
        }

        static string CharName(char c)
        {
            switch (c)
            {
                case ' ': return "space";
                case '\t': return "tab";
                case '\r': case '\n': return "new line";
                case '.': return "period";
                case ',': return "comma";
                case ';': return "semicolon";
                case ':': return "colon";
                case '!': return "exclamation point";
                case '?': return "question mark";
                case '"': return "quote";
                case '\'': return "apostrophe";
                case '`': return "back quote";
                case '(': return "open parenthesis";
                case ')': return "close parenthesis";
                case '[': return "open bracket";
                case ']': return "close bracket";
                case '{': return "open brace";
                case '}': return "close brace";
                case '<': return "less than";
                case '>': return "greater than";
                case '-': return "dash";
                case '_': return "underscore";
                case '+': return "plus";
                case '=': return "equals";
                case '*': return "star";
                case '/': return "slash";
                case '\\': return "backslash";
                case '@': return "at";
                case '#': return "number sign";
                case '$': return "dollar";
                case '%': return "percent";
                case '^': return "caret";
                case '&': return "and";
                case '|': return "bar";
                case '~': return "tilde";
                default: return c.ToString();
            }
        }
    }

    /// <summary>A 1-based collection of voices.</summary>
    public sealed class StandInVoiceCollection : VOICECOLLECTION
    {
        readonly StandInVoice[] voices;

        internal StandInVoiceCollection(StandInVoice[] voices)
        {
            this.voices = voices;
        }

        public object this[int index] => voices[index - 1];

        public int Count => voices.Length;

        public IEnumerator GetEnumerator() => voices.GetEnumerator();
    }

    /// <summary>Speaks on a voice at a priority (a lower number goes first): Speak drops what this referee
    /// still had to say, Queue adds to it; both wait behind utterances of the same or a higher priority.</summary>
    public sealed class StandInRefereedVoice : RefereedVoice
    {
        readonly StandInVoice v;
        readonly int priority;

        internal StandInRefereedVoice(StandInVoice voice, int priority)
        {
            v = voice;
            this.priority = priority;
        }

        public object voice => v;

        public void Speak(string text)
        {
            v.Stop(this);
            Queue(text);
        }

        public void Queue(string text) => v.Enqueue(new Utterance { Text = text ?? "", Referee = this, Priority = priority });

        public void ShutUp() => v.Stop(this);

        public void ShutUpAll() => v.ShutUp();

        public bool IsSpeaking() => v.IsSpeakingFor(this);

        public void SetExtraNotifySinks(object notifySink, object bufNotifySink) => throw new NotSupportedException("Extra notify sinks are not used by the programs.");
    }
}
