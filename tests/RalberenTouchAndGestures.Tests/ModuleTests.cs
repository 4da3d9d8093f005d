using System;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Microsoft.Win32;
using Xunit;

namespace Ralberen.TouchAndGestures.Tests
{
    public class ModuleTests
    {
        private static object Saved(string name)
        {
            return Registry.GetValue(@"HKEY_CURRENT_USER\" + Host.SettingsKey, name, null);
        }

        [Fact]
        public void TouchBallOpensAtItsSavedPlaceAndSavesItOnClose()
        {
            using (var host = new Host())
            {
                var key = @"HKEY_CURRENT_USER\" + Host.SettingsKey;
                Registry.SetValue(key, "TouchPadX", 210);
                Registry.SetValue(key, "TouchPadY", 120);
                Registry.SetValue(key, "TouchFormOpacity", "0.8");
                host.Module.UserSettings.LoadSettings();
                host.Select(host.Mail(2));
                var ball = host.OpenBall();
                Assert.True(ball.Visible && host.Button("Touch Ball").Pressed);
                Assert.Equal(new Point(210, 120), ball.Location);
                Assert.Equal(0.8, ball.Opacity, 2);
                Assert.Equal("Mail 2", AddinModule.CurrentMailItem.Subject);
                ball.Location = new Point(230, 140);
                host.Button("Touch Ball").PerformClick();
                Assert.True(ball.IsDisposed);
                Assert.Null(host.Module.TouchBallForm);
                Assert.Equal(230, Saved("TouchPadX"));
                Assert.Equal(140, Saved("TouchPadY"));
                ball = host.OpenBall();
                Assert.Equal(new Point(230, 140), ball.Location);
                ball.Close();
                Assert.False(host.Button("Touch Ball").Pressed);
                Assert.Null(host.Module.TouchBallForm);
            }
        }
    }
}
