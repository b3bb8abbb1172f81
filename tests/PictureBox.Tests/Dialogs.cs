using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;

namespace PictureBox.Tests
{
    /// <summary>
    /// Answers the modal windows that the program opens: Mono's MessageBox and file dialogs are
    /// Forms, so a timer on the UI thread finds the open one, fills its file name and presses
    /// its button; any other window (ImageForm) is recorded and closed.
    /// </summary>
    public class Dialogs : IDisposable
    {
        private readonly Timer timer = new Timer { Interval = 50 };
        private readonly Queue<Tuple<string, string>> answers = new Queue<Tuple<string, string>>();
        public readonly List<string> Messages = new List<string>();
        public readonly List<Form> Windows = new List<Form>();
        private bool pressing;

        public Dialogs()
        {
            timer.Tick += Answer;
            timer.Start();
        }

        /// <summary>Queues the button to press in the next dialog, with the file name to fill in.</summary>
        public void Press(string button, string fileName = null)
        {
            answers.Enqueue(Tuple.Create(button, fileName));
        }

        private void Answer(object sender, EventArgs e)
        {
            Form open = Application.OpenForms.Cast<Form>().LastOrDefault(f => f.Modal);
            if (open == null || pressing) return;
            FieldInfo text = open.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance);
            if (text == null && open.AcceptButton == null)
            {
                Windows.Add(open);
                open.Close();
                return;
            }
            if (text != null) Messages.Add((string)text.GetValue(open));
            Tuple<string, string> answer = answers.Count > 0 ? answers.Dequeue() : Tuple.Create("OK", (string)null);
            if (answer.Item2 != null)
            {
                Descendants(open).OfType<ComboBox>().First(c => c.DropDownStyle == ComboBoxStyle.DropDown).Text = answer.Item2;
            }
            // Pressed after this tick returns, so that a dialog opened by the press is answered too.
            Button button = Descendants(open).OfType<Button>().First(b => b.Text == answer.Item1);
            pressing = true;
            open.BeginInvoke(new Action(() => { pressing = false; button.PerformClick(); }));
        }

        private static IEnumerable<Control> Descendants(Control parent)
        {
            return parent.Controls.Cast<Control>().SelectMany(c => new[] { c }.Concat(Descendants(c)));
        }

        public void Dispose()
        {
            timer.Dispose();
        }
    }
}
