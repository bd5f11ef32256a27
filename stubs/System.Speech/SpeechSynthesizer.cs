// Stand-in for the framework's System.Speech, which Mono does not have: only the members that
// Speaker.Core.Speaker calls, with the framework's signatures. Speech is handed on to espeak-ng,
// which speaks it on the default audio device.
using System.Diagnostics;
using System.Text;
using System.Threading.Tasks;

namespace System.Speech.Synthesis
{
    public class Prompt
    {
        public Prompt(string textToSpeak)
        {
        }
    }

    public sealed class SpeechSynthesizer
    {
        private Task queue = Task.FromResult(0);

        /// <summary>
        /// Queues the text: each prompt is spoken after the ones queued before it.
        /// </summary>
        public Prompt SpeakAsync(string textToSpeak)
        {
            lock (this)
            {
                queue = queue.ContinueWith(_ => Speak(textToSpeak));
            }
            return new Prompt(textToSpeak);
        }

        private static void Speak(string text)
        {
            // The text goes through standard input as UTF-8 (-b 1), so no character of it is read
            // as an option.
            var startInfo = new ProcessStartInfo("espeak-ng", "-b 1 --stdin")
            {
                UseShellExecute = false,
                RedirectStandardInput = true
            };
            using (Process process = Process.Start(startInfo))
            {
                byte[] bytes = Encoding.UTF8.GetBytes(text);
                process.StandardInput.BaseStream.Write(bytes, 0, bytes.Length);
                process.StandardInput.Close();
                process.WaitForExit();
            }
        }
    }
}
