/*
 * Drives the mixed sample's main form in process, reading its private controls by reflection and
 * clicking its call button with PerformClick. One test picks the custom workload with a count of 1
 * and makes a call under each code option, checking only a lower bound on the elapsed time. The
 * other test checks that the number box is enabled only while the custom option is selected.
 */
using System.Diagnostics;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

namespace MixedSample.Tests
{
    public class MixedSampleTests
    {
        /// <summary>
        /// GetField gives null for a wrong name, which surfaces here as a NullReferenceException,
        /// and a wrong T throws InvalidCastException.
        /// </summary>
        private static T Field<T>(object owner, string name)
        {
            return (T)owner.GetType().GetField(name, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(owner);
        }

        [Fact]
        public void MakeCallRunsTheCustomWorkloadInEachCode()
        {
            using (var form = new frm_Main())
            {
                // PerformClick does nothing unless the button can be selected, which needs a
                // visible form.
                form.Show();
                Field<RadioButton>(form, "radioButtonCustom").Checked = true;
                Field<NumericUpDown>(form, "numberUpDown").Value = 1;
                foreach (var code in new[] { "radioButtonManaged", "radioButtonDelphi", "radioButtonMSVC" })
                {
                    Field<RadioButton>(form, code).Checked = true;
                    var watch = Stopwatch.StartNew();
                    // PerformClick runs the handler synchronously, so the stopwatch covers the
                    // whole call: 10 + 10 + 10 + 1010 ms gives the 1040 ms floor, and no upper
                    // bound is checked because timing varies.
                    Field<Button>(form, "btnMakeCall").PerformClick();
                    // One round pauses 10 ms, then runs A (10 ms), B (10 ms) and C (101 x 10 ms).
                    Assert.True(watch.ElapsedMilliseconds >= 1040, code + " returned after " + watch.ElapsedMilliseconds + " ms");
                }
            }
        }

        [Fact]
        public void OnlyCustomEnablesTheNumberBox()
        {
            using (var form = new frm_Main())
            {
                form.Show();
                var numberUpDown = Field<NumericUpDown>(form, "numberUpDown");
                Assert.False(numberUpDown.Enabled);
                Field<RadioButton>(form, "radioButtonCustom").Checked = true;
                Assert.True(numberUpDown.Enabled);
                // Switching away from custom must disable the box again, so enabling cannot be a
                // one-way change.
                Field<RadioButton>(form, "radioButtonSlow").Checked = true;
                Assert.False(numberUpDown.Enabled);
            }
        }
    }
}
