/*
 * Wraps a System.Speech recognizer loaded with a free-form dictation grammar. It listens on the
 * default audio device between Start and Stop and re-raises each recognized phrase through its own
 * SpeechRecognized event, with itself as sender.
 */
using System.Speech.Recognition;

namespace DraveVel
{
    public class RecognitionEngine
    {
        #region - Properties -
        public bool IsListening { get; private set; }
        #endregion

        #region - Events -
        public delegate void EventHandler(object sender, SpeechRecognizedEventArgs e);
        public event EventHandler SpeechRecognized;
        #endregion

        #region - Fields -
        private SpeechRecognitionEngine srEngine;
        #endregion

        #region - Constructors -
        public RecognitionEngine()
        {
            // Create Speech Recognition Engine
            srEngine = new SpeechRecognitionEngine();
            srEngine.LoadGrammar(new DictationGrammar());
            srEngine.SpeechRecognized += srEngine_SpeechRecognized;
        }

        /// <summary>
        /// Detaches the handler and disposes the engine. The null check and reset skip this cleanup
        /// once the engine has been released.
        /// </summary>
        ~RecognitionEngine()
        {
            if (srEngine != null)
            {
                srEngine.SpeechRecognized -= srEngine_SpeechRecognized;
                srEngine.Dispose();
                srEngine = null;
            }
        }
        #endregion

        #region - Public Methods -
        public void Start()
        {
            // Start Listening
            srEngine.SetInputToDefaultAudioDevice();
            // Multiple mode keeps recognizing phrases until RecognizeAsyncStop is called.
            // IsListening is set without waiting for the engine to confirm.
            srEngine.RecognizeAsync(RecognizeMode.Multiple);
            IsListening = true;
        }

        public void Stop()
        {
            // Stop Listening
            srEngine.RecognizeAsyncStop();
            IsListening = false;
        }
        #endregion

        public string FormatAddedText(string preText, string postText, string addedText)
        {
            return FormatRules.FormatText(preText, postText, addedText);
        }

        #region - Event Handlers -
        private void srEngine_SpeechRecognized(object sender, SpeechRecognizedEventArgs e)
        {
            // Copying the event to a local first means a subscriber removed after the null check
            // cannot cause a null invocation.
            var handler = SpeechRecognized;
            if (handler != null) handler(this, e);
        }
        #endregion
    }
}
