/*
 * Reads the text box aloud through System.Speech with the voice picked in the combo box, or writes
 * the speech to a chosen WAV file. The constructor fills the combo box with the installed voice
 * names and selects the first one. Each Speak call disposes the current synthesizer and builds a
 * fresh one, so the voice and output target are set again every time. Speech runs asynchronously,
 * and reader_SpeakCompleted later closes any wait window and reports completion.
 */
using System;
using System.Collections.Generic;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Documents;
using System.Speech.Synthesis;
using System.Speech.AudioFormat;
using System.Collections.ObjectModel;
using Microsoft.Win32;
using System.Diagnostics;

namespace Speaker
{
    public partial class MainWindow : Window
    {
        /// <summary>
        /// Replaced on each non-empty Speak; all handlers read this field, so they act on whichever
        /// instance is current.
        /// </summary>
        SpeechSynthesizer speechSynthesizer = new SpeechSynthesizer();
        /// <summary>
        /// Set to null once closed, so the completion handler closes a given wait window at most
        /// once.
        /// </summary>
        WaitWindow waitwindow = new WaitWindow();
        public MainWindow()
        {
            InitializeComponent();
            // The field's first synthesizer is used here only to list voices; Speak disposes it
            // before speaking.
            List<String> voices = this.Voices();
            FillComboBox(voices, this.cmbVoices);
            cmbVoices.SelectedIndex = 0;
            try
            {
                webBrowser1.Navigate("http://www.vendor-site.example/ad1.html");
            }
            catch { /* no problem */ }
        }
        private void btnSpeak_Click(object sender, RoutedEventArgs e)
        {
            Speak();
        }
        /// <summary>
        /// Clears the combo box and then adds the names in order, so a combo box index matches the
        /// list index.
        /// </summary>
        public void FillComboBox(List<string> inItems, ComboBox inComboBox)
        {
            inComboBox.Items.Clear();
            for (int i = 0; i < inItems.Count; i++)
            {
                inComboBox.Items.Add(inItems[i]);
            }
        }
        public void Speak()
        {
            // Disposing first cancels any speech still running from an earlier click before a new
            // instance starts.
            speechSynthesizer.Dispose();
            if (textBox1.Text != "")
            {
                speechSynthesizer = new SpeechSynthesizer();
                if (chkSendToWav.IsChecked == true)
                {
                    // This has to run after the new synthesizer is created, because a fresh
                    // instance starts with its default voice.
                    SelectVoice();
                    SaveFileDialog saveFileDialog = new SaveFileDialog();
                    saveFileDialog.Filter = "wav files (*.wav)|*.wav";
                    bool? dialogresult = saveFileDialog.ShowDialog();
                    if (dialogresult == true)
                    {
                        // If the file cannot be opened for output, the user is told and nothing is
                        // spoken; a cancelled dialog also skips speaking.
                        try
                        {
                            speechSynthesizer.SetOutputToWaveFile(saveFileDialog.FileName);
                        }
                        catch 
                        {
                            MessageBox.Show("Error.  Is the file open by another process?  Operation has aborted.");
                            return;
                        }
                        // A new wait window is created each time, because the previous one was
                        // closed and cleared in reader_SpeakCompleted.
                        waitwindow = new WaitWindow();
                        waitwindow.Show();
                        speechSynthesizer.SpeakAsync(textBox1.Text);
                        speechSynthesizer.SpeakCompleted += new EventHandler<SpeakCompletedEventArgs>(reader_SpeakCompleted);
                    }
                }
                else
                {
                    SelectVoice();
                    speechSynthesizer.SetOutputToDefaultAudioDevice();
                    speechSynthesizer.SpeakCompleted += new EventHandler<SpeakCompletedEventArgs>(reader_SpeakCompleted);
                    speechSynthesizer.SpeakProgress+= new EventHandler<SpeakProgressEventArgs>(speechSynthesizer_SpeakProgress);
                    speechSynthesizer.SpeakAsync(textBox1.Text);
                }

            }
            else
            {
                MessageBox.Show("Please enter some text in the textbox", "Message");
            }
        }
        private void speechSynthesizer_SpeakProgress(object sender, SpeakProgressEventArgs e)
        {
            // When the reported position equals the text length, for example 12 for "Hello
            // world!", Speak is called again and the text starts over with a new synthesizer.
            if(e.CharacterPosition == textBox1.Text.Length)
            {
                Speak();
            }
        }
        private void SelectVoice()
        {
            // The items are plain strings, so SelectedValue is the voice name itself.
            string voice = (string)cmbVoices.SelectedValue;
            speechSynthesizer.SelectVoice(voice);
        }
        private void reader_SpeakCompleted(object sender, SpeakCompletedEventArgs e)
        {
            // Moves output off the WAV file or the audio device once speaking ends.
            speechSynthesizer.SetOutputToNull();
            if (waitwindow != null)
            {
                waitwindow.Close();
                waitwindow = null;
            }
            MessageBox.Show("Done.");
        }

        private void btnStop_Click(object sender, RoutedEventArgs e)
        {
            // Disposing cancels any speech in progress; the next Speak creates a new instance.
            if (speechSynthesizer != null)
            {
                speechSynthesizer.Dispose();
            }
        }
        // gets a list of voice names that are registered and available.
        public List<String> Voices()
        {
            ReadOnlyCollection<InstalledVoice> voices = speechSynthesizer.GetInstalledVoices();
            int voicescount;

            List<String> inItems = new List<String>(); 
           
            for (voicescount = 0; voicescount < voices.Count; voicescount++)
            {
                string name = voices[voicescount].VoiceInfo.Name;
                inItems.Add(name);
            }
            return inItems;
        }

        private void chkSendToWav_Checked(object sender, RoutedEventArgs e)
        {

        }

        private void chkSendToWav_Unchecked(object sender, RoutedEventArgs e)
        {

        }

        private void btnAd_Click(object sender, RoutedEventArgs e)
        {
            Process.Start("http://www.vendor-site.example");
        }
    }

}
