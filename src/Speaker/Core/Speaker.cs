using System.Speech.Synthesis;

namespace Speaker.Core
{
    /// <summary>
    /// Speaks text on the default audio device.
    /// </summary>
    public static class Speaker
    {
        private static readonly SpeechSynthesizer synthesizer = new SpeechSynthesizer();

        /// <summary>
        /// Queues the text and returns at once, so the window stays responsive while it is spoken.
        /// </summary>
        public static void Speak(string text)
        {
            synthesizer.SpeakAsync(text);
        }
    }
}
