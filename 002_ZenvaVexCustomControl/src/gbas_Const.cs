/*
 * Style-mode numbers that cctTextBox switches on, plus pixel constants it sizes its width with: (6
 * × 10 + 8) / 9 × 10 gives about 76 for ten characters at font size 10.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;


namespace ZenvaVex.CustomControl
{
    [StandardModule()]
    sealed class gbas_Const
    {

        // スタイルモードを、列挙しておく
        public enum genm_StyleMode : int
        {
            /// <summary>
            /// cctTextBox compares these as ints: 0 leaves text alone, 1 to 3 parse and reformat
            /// numbers, dates and times, and 4 and 5 change case.
            /// </summary>
            intNoControl = 0,
            intNumeric = 1,
            intDate = 2,
            intTime = 3,
            intUpperCase = 4,
            intLowerCase = 5
        }

        // FontSizeを、列挙しておく
        public const int gcst_intCharWidth = 6;
        // 1文字の半角を、列挙しておく
        public const int gcst_intCharBrank = 8;
        // DropDownListのブランクを、列挙しておく
        public const int gcst_intDdlBrank = 24;
        // スペーサーを、列挙しておく
        public const int gcst_intSpacer = 2;
        // ラインの高さを、列挙しておく
        public const int gcst_intLineHeight = 14;

        // グローバル変数
        public static DateTime g_datValue;
        public static string g_strUserID;
        public static string g_strUserName;
        public static string g_strGuideCode;
        public static string g_strGuideName;
    }
}
