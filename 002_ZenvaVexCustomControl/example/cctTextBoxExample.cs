using System;
using System.Windows.Forms;

namespace ZenvaVex.CustomControl.Example
{
    // cctTextBox の使用例：スタイルモードごとに１つずつ並べたフォーム
    static class cctTextBoxExample
    {
        [STAThread]
        static void Main()
        {
            string[] strModes = { "0 制御なし", "1 数値", "2 日付", "3 時刻", "4 大文字", "5 小文字" };
            var frm = new Form { Text = "cctTextBox", Width = 360, Height = 60 + strModes.Length * 30 };
            for (int i = 0; i < strModes.Length; i++)
            {
                frm.Controls.Add(new Label { Text = strModes[i], Left = 10, Top = 12 + i * 30, Width = 90 });
                frm.Controls.Add(new cctTextBox { StyleMode = i, Left = 110, Top = 10 + i * 30 });
            }
            Application.Run(frm);
        }
    }
}
