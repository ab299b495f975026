/*
 * Checks the sample form's Execute button through the message box it shows, for numbers inside and
 * outside 1 to 3.
 */
using System.Windows.Forms;
using SampleTests;
using Xunit;

namespace Coverage.Tests
{
    public class CoverageTests
    {
        /// <summary>
        /// Returns the caption and text of the message box the click shows, or null when none
        /// appears.
        /// </summary>
        private static string[] Execute(Form1 form, string number)
        {
            MessageBoxCatcher.Field<TextBox>(form, "numberTextBox").Text = number;
            return MessageBoxCatcher.Click(MessageBoxCatcher.Field<Button>(form, "ExecuteButton"));
        }

        [Fact]
        public void ExecuteNamesTheActionOrAsksForANumber()
        {
            using (var form = new Form1())
            {
                form.Show();
                Assert.Equal(new[] { "Coverage Sample", "DoActionA procedure has been called" }, Execute(form, "1"));
                Assert.Equal(new[] { "Coverage Sample", "Enter number between 1 and 3" }, Execute(form, ""));
            }
        }

        [Fact]
        public void OnlyOneToThreeAreAccepted()
        {
            using (var form = new Form1())
            {
                form.Show();
                // 0, 4 and text that is not a number all get the same prompt as an empty box;
                // element 1 is the message text.
                Assert.Equal("Enter number between 1 and 3", Execute(form, "0")[1]);
                Assert.Equal("DoActionC procedure has been called", Execute(form, "3")[1]);
                Assert.Equal("Enter number between 1 and 3", Execute(form, "4")[1]);
                Assert.Equal("Enter number between 1 and 3", Execute(form, "abc")[1]);
            }
        }
    }
}
