/*
 * Byte-based string helpers that measure and cut text by its Shift_JIS byte length, where
 * half-width characters take one byte. cctTextBox's Validating calls LenB to check input against
 * its maximum length, and sizes numeric fields with Repeat.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace ZenvaVex.CustomControl
{
    [Microsoft.VisualBasic.CompilerServices.StandardModuleAttribute()]
    sealed class gbas_Module
    {

        // 関数の説明
        //
        // VBのLenBと同じ処理
        public static int LenB(string stTarget)
        {
            // 戻り値
            return System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(stTarget);
        }

        // 関数の説明
        //
        // VBのLeftBと同じ処理
        // わざと関数名を同じにすることで、差し替えに対応。
        public static string LeftB(string stTarget, int iByteSize)
        {
            // 戻り値
            return MidB(stTarget, 1, iByteSize);
        }

        // 関数の説明
        //
        // VBのMidBと同じ処理
        // わざと関数名を同じにすることで、差し替えに対応。
        public static string MidB(string stTarget, int iStart)
        {
            byte[] byteText;
            // iStart is 1-based and the rest of the bytes are taken, so "abcde" with iStart 2
            // reads offset 1, count 4, giving "bcde".
            var enc = System.Text.Encoding.GetEncoding("Shift_JIS");
            byteText = enc.GetBytes(stTarget);
            // 戻り値
            return enc.GetString(byteText, iStart - 1, byteText.Length - iStart + 1);
        }

        // 関数の説明
        //
        // VBのMidBと同じ処理
        // わざと関数名を同じにすることで、差し替えに対応。
        public static string MidB(string stTarget, int iStart, int iByteSize)
        {
            byte[] byteText;
            var enc = System.Text.Encoding.GetEncoding("Shift_JIS");
            // LeftB passes start 1, so LeftB("abcdef", 3) reads offset 0, count 3, giving "abc".
            byteText = enc.GetBytes(stTarget);
            // 戻り値
            return enc.GetString(byteText, iStart - 1, iByteSize);
        }

        // 関数の説明
        //
        // VBのRightBと同じ処理
        // わざと関数名を同じにすることで、差し替えに対応。
        public static string RightB(string stTarget, int iByteSize)
        {
            byte[] byteText;
            var enc = System.Text.Encoding.GetEncoding("Shift_JIS");
            // The offset counts back from the end, so "abcde" with size 2 reads offset 3, giving
            // "de".
            byteText = enc.GetBytes(stTarget);
            // 戻り値
            return enc.GetString(byteText, byteText.Length - iByteSize, iByteSize);
        }

        // 関数の説明
        //
        // 指定した文字列を指定回数繰り返す
        //
        // In : strValue     文字列
        // 　　 intNumber    回数
        // Out : 戻り値      指定文字列の繰り返し
        public static string Repeat(string strValue, int intNumber)
        {
            int intCounter;
            string stReturn = "";
            var loopTo = intNumber;

            // A count of zero or less returns "". cctTextBox passes MaxFigure - 1, so 7 gives
            // "000000" and the sample 1000000.
            for (intCounter = 1; intCounter <= loopTo; intCounter++)
                stReturn += strValue;

            // 戻り値
            return stReturn;
        }
    }
}
