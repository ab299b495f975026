using System.Reflection;
using System.Windows.Forms;

namespace SampleTests
{
    /// <summary>
    /// Presses a button and returns the caption and text of the message box that the click shows,
    /// closing it; null when none shows. Reads Mono's message box form.
    /// </summary>
    static class MessageBoxCatcher
    {
        public static string[] Click(Button button)
        {
            string[] shown = null;
            using (var timer = new Timer { Interval = 50 })
            {
                timer.Tick += (sender, e) =>
                {
                    foreach (Form form in Application.OpenForms)
                    {
                        if (form.GetType().Name != "MessageBoxForm")
                            continue;
                        timer.Stop();
                        shown = new[] { form.Text, (string)form.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(form) };
                        form.Close();
                        return;
                    }
                };
                timer.Start();
                button.PerformClick();
            }
            return shown;
        }

        public static T Field<T>(object owner, string name)
        {
            return (T)owner.GetType().GetField(name, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(owner);
        }
    }
}
