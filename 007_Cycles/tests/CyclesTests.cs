/*
 * Tests the cycles sample form by typing a number and clicking Execute through the shared
 * MessageBoxCatcher helpers, comparing the returned strings. A valid entry must produce exactly
 * the two strings checked below, and each refused entry must put the range message at index 1.
 */
using System.Windows.Forms;
using SampleTests;
using Xunit;

namespace Cycles.Tests
{
    public class CyclesTests
    {
        private static string[] Execute(Form1 form, string number)
        {
            MessageBoxCatcher.Field<TextBox>(form, "NumberTextBox").Text = number;
            return MessageBoxCatcher.Click(MessageBoxCatcher.Field<Button>(form, "ExecuteButton"));
        }

        [Fact]
        public void ExecuteRunsTheTestAndReportsTheEnd()
        {
            using (var form = new Form1())
            {
                form.Show();
                Assert.Equal(new[] { "Profiling Sample", "Execution finished." }, Execute(form, "1"));
            }
        }

        [Fact]
        public void NumbersOutsideOneToHundredAndTextAreRefused()
        {
            using (var form = new Form1())
            {
                form.Show();
                // 0 and 101 sit just outside 1 to 100, and "ten" is not a number, so all three
                // must be refused the same way.
                foreach (var number in new[] { "0", "101", "ten" })
                    Assert.Equal("Enter a number between 1 and 100", Execute(form, number)[1]);
            }
        }
    }
}
