/*
 * Creates a Host and checks what start-up left behind: Boxes holds just "Beta Expired", the module
 * is disabled, the expected visible buttons appear, and the trace log was written. The log is
 * deleted first, so the log checks read only this run's output.
 */
using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace Ralberen.TouchAndGestures.Tests
{
    public class StartupTests
    {
        /// <summary>
        /// Recursive depth-first flattening: each child comes before its own descendants, so
        /// buttons nested at any depth are found.
        /// </summary>
        private static Control[] All(Control parent)
        {
            return parent.Controls.Cast<Control>().SelectMany(c => new[] { c }.Concat(All(c))).ToArray();
        }

        [Fact]
        public void StartUpShowsTheRibbonWritesTheTraceLogAndRunsTheExpiryCheck()
        {
            string log = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Touch and Gestures tracelog.txt");
            File.Delete(log);
            using (var host = new Host())
            {
                Assert.Equal(new[] { "Beta Expired" }, host.Boxes);
                Assert.False(host.Module.IsAppinEnabled);
                // ToDictionary throws if two visible buttons share the same text.
                var shown = All(host.Explorer.Window).Where(c => c is Button && c.Visible).ToDictionary(c => c.Text, c => c.Enabled);
                Assert.True(shown["Touch Ball"] && shown["Settings"] && shown["Online Help"] && shown["Get More Ralberen"] && shown["Store Blog"]);
                Assert.False(shown["Enable Gestures (Coming Soon!)"]);
                // "Activate" may exist hidden; only visible buttons count.
                Assert.False(shown.ContainsKey("Activate"));
                string text = File.ReadAllText(log);
                Assert.Single(text.Split('\n'), l => l.Contains("Logger initialized"));
                Assert.Contains("...SupportEmail: support@vendor.example", text);
                Assert.Contains("...Ralberen.TouchAndGestures.AddinModule (", text);
                Assert.NotNull(host.Module.UserSettings);
            }
        }
    }
}
