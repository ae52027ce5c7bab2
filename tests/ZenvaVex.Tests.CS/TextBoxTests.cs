using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Xunit;
using ZenvaVex.CustomControl;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace ZenvaVex.Tests
{
    public class TextBoxTests
    {
        private readonly List<string> m_lstMessages = new List<string>();

        // Runs the steps on an STA thread; each message box that opens is recorded and closed.
        private void OnUi(Action objAction)
        {
            Exception objError = null;
            var th = new Thread(() =>
            {
                Form objPending = null;
                var tmr = new System.Windows.Forms.Timer { Interval = 100 };
                tmr.Tick += (s, e) =>
                {
                    Form f = Application.OpenForms.Cast<Form>().LastOrDefault(x => x.Modal && x.Visible);
                    if (f != objPending) { objPending = f; return; }
                    if (f == null) return;
                    objPending = null;
                    var fld = f.GetType().GetField("msgbox_text", BindingFlags.Instance | BindingFlags.NonPublic);
                    m_lstMessages.Add(f.Text + "|" + fld?.GetValue(f));
                    f.DialogResult = DialogResult.OK;
                };
                tmr.Start();
                try { objAction(); } catch (Exception ex) { objError = ex; }
                tmr.Stop();
            });
            th.SetApartmentState(ApartmentState.STA);
            th.IsBackground = true;
            th.Start();
            Assert.True(th.Join(60000), "UI still waiting");
            if (objError != null) throw new Exception(objError.ToString());
        }

        private static void Raise(cctTextBox txt, string strHandler, EventArgs e = null)
        {
            typeof(cctTextBox).GetMethod(strHandler, BindingFlags.Instance | BindingFlags.NonPublic)
                .Invoke(txt, new object[] { txt, e ?? EventArgs.Empty });
        }

        // Leaves the box as focus would: true when the entry was refused and the focus stays.
        private static bool Leave(cctTextBox txt, string strText)
        {
            txt.Text = strText;
            var e = new CancelEventArgs();
            Raise(txt, "cctTextBox_Validating", e);
            return e.Cancel;
        }

        private static bool Refused(cctTextBox txt, char chKey)
        {
            var e = new KeyPressEventArgs(chKey);
            Raise(txt, "cctTextBox_KeyPress", e);
            return e.Handled;
        }

        [Fact]
        public void Numeric_FormatsRightAlignedKeepsEmptyRefusesTextAndUnformatsOnEnter()
        {
            OnUi(() =>
            {
                var txt = new cctTextBox { StyleMode = 1 };
                Assert.False(Leave(txt, ""));
                Assert.Equal("", txt.Text);
                Assert.False(Leave(txt, "1234567"));
                Assert.Equal("1,234,567", txt.Text);
                Assert.Equal(HorizontalAlignment.Right, txt.TextAlign);
                Raise(txt, "cctTextBox_GotFocus");
                Assert.Equal("1234567", txt.Text);
                txt.FormatString = "0.00";
                Assert.False(Leave(txt, "12"));
                Assert.Equal("12.00", txt.Text);
                Assert.True(Leave(new cctTextBox { StyleMode = 1 }, "12a"));
            });
            Assert.Equal(new[] { "入力値エラー|入力値が数値として正しくありません\r\n訂正して下さい" }, m_lstMessages);
        }

        [Fact]
        public void Date_FormatsCentredRefusesImpossibleDateAndShortensOnEnter()
        {
            OnUi(() =>
            {
                var txt = new cctTextBox { StyleMode = 2 };
                Assert.False(Leave(txt, "2026/1/5"));
                Assert.Equal("2026/01/05", txt.Text);
                Assert.Equal(HorizontalAlignment.Center, txt.TextAlign);
                Raise(txt, "cctTextBox_GotFocus");
                Assert.Equal("26/1/5", txt.Text);
                Assert.True(Leave(new cctTextBox { StyleMode = 2 }, "2026/2/30"));
            });
            Assert.Equal(new[] { "入力値エラー|入力値が日付として正しくありません\r\n訂正して下さい" }, m_lstMessages);
        }

        [Fact]
        public void Time_FormatsAndRefusesABadTime()
        {
            OnUi(() =>
            {
                var txt = new cctTextBox { StyleMode = 3 };
                Assert.False(Leave(txt, "9:05"));
                Assert.Equal("09:05", txt.Text);
                Assert.True(Leave(txt, "25:99"));
            });
            Assert.Equal(new[] { "入力値エラー|入力値が時刻として正しくありません\r\n訂正して下さい" }, m_lstMessages);
        }

        [Fact]
        public void UpperAndLowerCase_ConvertTheText()
        {
            OnUi(() =>
            {
                var txtUpper = new cctTextBox { StyleMode = 4 };
                var txtLower = new cctTextBox { StyleMode = 5 };
                Leave(txtUpper, "abc");
                Leave(txtLower, "ABC");
                Assert.Equal("ABC", txtUpper.Text);
                Assert.Equal("abc", txtLower.Text);
            });
        }

        [Fact]
        public void MaxLength_CountsShiftJisBytes()
        {
            OnUi(() =>
            {
                var txt = new cctTextBox { MaxLength = 4 };
                Assert.False(Leave(txt, "あい"));
                Assert.True(Leave(txt, "あいう"));
            });
            Assert.Equal(new[] { "入力桁数エラー|半角 4桁を越える入力は出来ません修正して下さい" }, m_lstMessages);
        }

        [Fact]
        public void KeyPress_UsesBlackAndWhiteListsOrTheModesOwnCharacters()
        {
            OnUi(() =>
            {
                var txtBlack = new cctTextBox { BlackList = "x" };
                Assert.True(Refused(txtBlack, 'x'));
                Assert.False(Refused(txtBlack, 'a'));
                var txtWhite = new cctTextBox { StyleMode = 4, WhiteList = "0123456789" };
                Assert.True(Refused(txtWhite, 'a'));
                Assert.False(Refused(txtWhite, '1'));
                var txtNumeric = new cctTextBox { StyleMode = 1 };
                Assert.True(Refused(txtNumeric, 'a'));
                Assert.False(Refused(txtNumeric, '-'));
                var txtDate = new cctTextBox { StyleMode = 2 };
                Assert.True(Refused(txtDate, ':'));
                Assert.False(Refused(txtDate, '/'));
                var txtTime = new cctTextBox { StyleMode = 3 };
                Assert.True(Refused(txtTime, '/'));
                Assert.False(Refused(txtTime, ':'));
            });
        }

        [Fact]
        public void Colours_FocusIsYellowAfterErrorPinkAndLeavingResets()
        {
            OnUi(() =>
            {
                var txt = new cctTextBox { StyleMode = 1 };
                Color clrDefault = txt.BackColor;
                Raise(txt, "cctTextBox_GotFocus");
                Assert.Equal(Color.Yellow, txt.BackColor);
                Raise(txt, "cctTextBox_LostFocus");
                Assert.Equal(clrDefault, txt.BackColor);
                Leave(txt, "bad");
                Raise(txt, "cctTextBox_GotFocus");
                Assert.Equal(Color.Pink, txt.BackColor);
            });
        }

        [Fact]
        public void Value_SetsTheTextFormattedForTheMode()
        {
            OnUi(() =>
            {
                Assert.Equal("1,234,567", new cctTextBox { StyleMode = 1, Value = "1234567" }.Text);
                Assert.Equal("2026/01/05", new cctTextBox { StyleMode = 2, Value = "2026/1/5" }.Text);
                Assert.Equal("09:05", new cctTextBox { StyleMode = 3, Value = "9:05" }.Text);
                Assert.Equal("ABC", new cctTextBox { StyleMode = 4, Value = "abc" }.Text);
            });
        }
    }
}
