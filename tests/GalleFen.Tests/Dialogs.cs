using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;

namespace GalleFen.Tests
{
    /// <summary>Test helper: answers the modal windows that the code under test opens on this thread.</summary>
    public static class Dialogs
    {
        /// <summary>The texts of the message boxes answered so far.</summary>
        public static readonly List<string> Messages = new List<string>();

        /// <summary>Runs action; every modal window that opens meanwhile is handed to answer (when given and it
        /// returns true, it has dealt with it), else a message box is closed with boxAnswer and its text kept,
        /// and any other window is closed with Cancel.</summary>
        public static void Run(Action action, Func<Form, bool> answer = null, DialogResult boxAnswer = DialogResult.OK)
        {
            Messages.Clear();
            var timer = new Timer { Interval = 150 };
            timer.Tick += (s, e) =>
            {
                Form top = Application.OpenForms.Cast<Form>().LastOrDefault(f => f.Modal && f.Visible);
                if (top == null || (answer != null && answer(top))) return;
                if (top.GetType().FullName == "System.Windows.Forms.MessageBox+MessageBoxForm")
                {
                    Messages.Add((string)top.GetType().GetField("msgbox_text", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(top));
                    top.DialogResult = boxAnswer;
                }
                else top.DialogResult = DialogResult.Cancel;
            };
            timer.Start();
            try { action(); }
            finally { timer.Stop(); timer.Dispose(); }
        }
    }
}
