using System;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace ZenvaVex.CustomControl
{

	[System.Drawing.ToolboxBitmap("cctTextBox.bmp")]
	public class cctTextBox : System.Windows.Forms.TextBox
	{
		// デザイナーで指定するスタイル（値は gbas_Const.genm_StyleMode と同じ）
		public enum STYLE_ENUM : int
		{
			gc_STYLE_NUMBER = (int)gbas_Const.genm_StyleMode.intNoControl
		}

		private bool m_blnError;
		private int m_intTextAlign;
		private bool m_blnMove;
		private object m_objMeValue;

		// TextBoxの「Enter」のイベント
		private void cctTextBox_Enter(object sender, System.EventArgs e)
		{
			// TBコントロールのTAGに「TRUE」を書き込む
			this.Tag = true;
		}

		// TextBoxの「MouseDown」のイベント
		private void cctTextBox_MouseDown(object sender, System.Windows.Forms.MouseEventArgs e)
		{
			// TrueなTAGだったら、全部を選択する
			if (Conversions.ToBoolean(this.Tag))
			{
				this.SelectAll();
				this.Tag = false;
			}
		}

		// TextBoxの「Validating」のイベント
		private void cctTextBox_Validating(object sender, System.ComponentModel.CancelEventArgs e)
		{

			string stFormat = "";

			// 最大桁数指定の場合のProtect処理
			if (m_intMaxLength < gbas_Module.LenB(this.Text.Trim()))
			{
				Interaction.MsgBox("半角 " + Conversions.ToString(m_intMaxLength) + "桁を越える入力は出来ません修正して下さい", Microsoft.VisualBasic.MsgBoxStyle.Critical, "入力桁数エラー");
				m_blnError = true;
				e.Cancel = m_blnError;
				this.SelectAll();
			}
			else
			{
				switch (m_intStyleMode)
				{
					case (int)gbas_Const.genm_StyleMode.intNoControl:
						// なにもしない
						break;

					case (int)gbas_Const.genm_StyleMode.intNumeric:
						// 数値の場合には、整形を行う
						if (Operators.CompareString(this.Text, "", false) == 0)
						{
							m_dblValue = 0;
						}
						else if ((!Versioned.IsNumeric(this.Text.Trim())))
						{
							Interaction.MsgBox("入力値が数値として正しくありません" + "\r\n" + "訂正して下さい", Microsoft.VisualBasic.MsgBoxStyle.Critical, "入力値エラー");
							m_blnError = true;
							e.Cancel = m_blnError;
							this.SelectAll();
						}
						else
						{
							m_dblValue = Conversions.ToDouble(this.Text);
							if (Operators.CompareString(m_strFormat, "", false) == 0)
							{
								stFormat = "#,##0";
							}
							else
							{
								stFormat = m_strFormat;
							}
							this.Text = Strings.Format(m_dblValue, stFormat);
						}
						this.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
						break;


					case (int)gbas_Const.genm_StyleMode.intDate:
						// 日付の場合には、整形を行う
						if (Operators.CompareString(this.Text.Trim(), "", false) == 0)
						{
							m_datValue = default(System.DateTime);
						}
						else if ((!Information.IsDate(this.Text.Trim())))
						{
							Interaction.MsgBox("入力値が日付として正しくありません" + "\r\n" + "訂正して下さい", Microsoft.VisualBasic.MsgBoxStyle.Critical, "入力値エラー");
							m_blnError = true;
							e.Cancel = m_blnError;
							this.SelectAll();
						}
						else
						{
							m_datValue = DateAndTime.DateValue(this.Text);
							if (Operators.CompareString(m_strFormat, "", false) == 0)
							{
								stFormat = "yyyy/MM/dd";
							}
							else
							{
								stFormat = m_strFormat;
							}
							this.Text = Strings.Format(m_datValue, stFormat);
						}
						this.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
						break;

					case (int)gbas_Const.genm_StyleMode.intTime:
						// 時刻の場合には、整形を行う
						if (Operators.CompareString(this.Text.Trim(), "", false) == 0)
						{
							m_timValue = default(System.DateTime);
						}
						else if ((Information.IsDate(this.Text.Trim()) == false))
						{
							Interaction.MsgBox("入力値が時刻として正しくありません" + "\r\n" + "訂正して下さい", Microsoft.VisualBasic.MsgBoxStyle.Critical, "入力値エラー");
							m_blnError = true;
							e.Cancel = m_blnError;
							this.SelectAll();
						}
						else
						{
							m_timValue = DateAndTime.TimeValue(this.Text);
							if (Operators.CompareString(m_strFormat, "", false) == 0)
							{
								stFormat = "HH:mm";
							}
							else
							{
								stFormat = m_strFormat;
							}
							this.Text = Strings.Format(m_timValue, stFormat);
						}
						this.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
						break;

					case (int)gbas_Const.genm_StyleMode.intUpperCase:
						// 英数大文字変換
						if (Operators.CompareString(this.Text.Trim(), "", false) == 0)
						{
							this.Text = this.Text;
							if (Operators.CompareString(this.Text, "", false) != 0)
							{
								this.Text = Strings.StrConv(this.Text, VbStrConv.Uppercase, 0);
							}
						}
						else
						{
							this.Text = Strings.StrConv(this.Text, VbStrConv.Uppercase, 0);
						}
						break;

					case (int)gbas_Const.genm_StyleMode.intLowerCase:
						// 英数小文字変換
						if (Operators.CompareString(this.Text.Trim(), "", false) == 0)
						{
							this.Text = this.Text;
							if (Operators.CompareString(this.Text, "", false) != 0)
							{
								this.Text = Strings.StrConv(this.Text, VbStrConv.Lowercase, 0);
							}
						}
						else
						{
							this.Text = Strings.StrConv(this.Text, VbStrConv.Lowercase, 0);
						}
						break;
				}
			}

			FocusNext();
		}

		// TextBoxの「GotFocus」のイベント
		private void cctTextBox_GotFocus(object sender, System.EventArgs e)
		{
			// 背景色を入力中のものにする
			if (m_blnError == true)
			{
				this.BackColor = m_clrOnError;
				m_blnError = false;
			}
			else
			{
				this.BackColor = m_clrGotFocus;
			}

			// データを整形する
			switch (m_intStyleMode)
			{
				case (int)gbas_Const.genm_StyleMode.intNumeric:
					// 数値の場合には、整形を解除する
					if (m_dblValue != 0)
					{
						this.Text = Conversions.ToString(m_dblValue);
					}
					else if (Versioned.IsNumeric(this.Text))
					{
						m_dblValue = Conversions.ToDouble(this.Text);
						this.Text = Conversions.ToString(m_dblValue);
					}
					break;

				case (int)gbas_Const.genm_StyleMode.intDate:
					// 日付の場合には、整形を解除する
					if (System.DateTime.Compare(m_datValue, System.DateTime.MinValue) != 0)
					{
						this.Text = Strings.Format(m_datValue, "yy/M/d");
					}
					else if (Information.IsDate(this.Text))
					{
						m_datValue = DateAndTime.DateValue(this.Text);
						this.Text = Strings.Format(DateAndTime.DateValue(this.Text), "yy/M/d");
					}
					break;

				case (int)gbas_Const.genm_StyleMode.intTime:
					// 時刻の場合には、整形を解除する
					if (System.DateTime.Compare(m_timValue, System.DateTime.MinValue) != 0)
					{
						this.Text = Strings.Format(m_timValue, "H:m");
					}
					else if (Information.IsDate(this.Text))
					{
						m_timValue = DateAndTime.TimeValue(this.Text);
						this.Text = Strings.Format(DateAndTime.TimeValue(this.Text), "H:m");
					}
					break;
			}

			// TBコントロールのTAGに「TRUE」を書き込む
			this.Tag = true;
		}

		// TextBoxの「LostFocus」のイベント
		private void cctTextBox_LostFocus(object sender, System.EventArgs e)
		{
			System.Drawing.Color clrBackColor = default(System.Drawing.Color);
			// 背景色を元に戻す
			this.BackColor = clrBackColor;
		}

		// TextBoxの「KeyPress」のイベント
		private void cctTextBox_KeyPress(object sender, System.Windows.Forms.KeyPressEventArgs e)
		{
			bool blnReturn = false;
			int intCounter = 0;

			switch (m_intStyleMode)
			{
				case (int)gbas_Const.genm_StyleMode.intNoControl:
				case (int)gbas_Const.genm_StyleMode.intUpperCase:
				case (int)gbas_Const.genm_StyleMode.intLowerCase:

					// 非数値なコントローラや、文字検査を行う場合
					// BlackListに指定された文字なら無視する
					blnReturn = false;
					if (m_strBlackList.Length > 0)
					{
						for (intCounter = 1; intCounter <= m_strBlackList.Length; intCounter++)
						{
							// 指定された無効入力リストに入力文字が含まれていたら
							if (Operators.CompareString(Conversions.ToString(e.KeyChar), Strings.Mid(m_strBlackList, intCounter, 1), false) == 0)
							{
								blnReturn = true;
								break;
							}
						}
					}
					break;

				case (int)gbas_Const.genm_StyleMode.intNumeric:
					m_strWhiteList = "0123456789.-\b\t";
					break;
				case (int)gbas_Const.genm_StyleMode.intDate:
					m_strWhiteList = "0123456789/\b\t";
					break;
				case (int)gbas_Const.genm_StyleMode.intTime:
					m_strWhiteList = "0123456789:\b\t";
					break;
			}

			// WhiteListに指定された文字　かつ　上記処理が実行されなかった場合
			if (m_strWhiteList.Length > 0 & blnReturn == false)
			{
				blnReturn = true;
				for (intCounter = 1; intCounter <= m_strWhiteList.Length; intCounter++)
				{
					// 指定された有効入力リストに入力文字が含まれていたら
					if (Operators.CompareString(Conversions.ToString(e.KeyChar), Strings.Mid(m_strWhiteList, intCounter, 1), false) == 0)
					{
						blnReturn = false;
						break;
					}
				}
			}

			e.Handled = blnReturn;

		}

		public void FocusNext()
		{
		}

		public cctTextBox() : base()
		{
			this.KeyPress += new System.Windows.Forms.KeyPressEventHandler(cctTextBox_KeyPress);
			this.Enter += new System.EventHandler(cctTextBox_Enter);
			this.MouseDown += new System.Windows.Forms.MouseEventHandler(cctTextBox_MouseDown);
			this.Validating += new System.ComponentModel.CancelEventHandler(cctTextBox_Validating);
			this.GotFocus += new System.EventHandler(cctTextBox_GotFocus);
			this.LostFocus += new System.EventHandler(cctTextBox_LostFocus);

			m_intMaxLength = 10;
			m_blnError = false;
			m_strBlackList = "";
			m_strWhiteList = "";
			m_clrGotFocus = System.Drawing.Color.Yellow;
			m_clrOnError = System.Drawing.Color.Pink;
			m_intFontSize = 10;
			m_strFormat = "";
			m_intMaxFigure = 7;
			m_blnMove = true;
			Font = new System.Drawing.Font("ＭＳ ゴシック", m_intFontSize, System.Drawing.FontStyle.Regular);
			msub_setMeSize();
		}

		// 論理名プロパティの定義
		private string m_strBlackList;
		public string BlackList
		{
			set
			{
				m_strBlackList = value;
			}
			get
			{
				return m_strBlackList;
			}
		}

		private string m_strWhiteList;
		public string WhiteList
		{
			set
			{
				m_strWhiteList = value;
			}
			get
			{
				return m_strWhiteList;
			}
		}

		private System.Drawing.Color m_clrGotFocus;
		public System.Drawing.Color clrGotFocus
		{
			set
			{
				m_clrGotFocus = value;
			}
			get
			{
				return m_clrGotFocus;
			}
		}

		private System.Drawing.Color m_clrOnError;
		public System.Drawing.Color clrError
		{
			set
			{
				m_clrOnError = value;
			}
			get
			{
				return m_clrOnError;
			}
		}

		private int m_intMaxLength;
		public override int MaxLength
		{
			set
			{
				m_intMaxLength = value;
				msub_setMeSize();
			}
			get
			{
				return m_intMaxLength;
			}
		}

		private int m_intMaxFigure;
		public int MaxFigure
		{
			set
			{
				m_intMaxFigure = value;
				msub_setMeSize();
			}
			get
			{
				return m_intMaxFigure;
			}
		}

		private int m_intStyleMode;
		public int StyleMode
		{
			set
			{
				m_intStyleMode = value;
				switch (m_intStyleMode)
				{
					case (int)gbas_Const.genm_StyleMode.intNumeric:
						m_strFormat = "#,##0";
						break;
					case (int)gbas_Const.genm_StyleMode.intDate:
						m_strFormat = "yyyy/MM/dd";
						break;
					case (int)gbas_Const.genm_StyleMode.intTime:
						m_strFormat = "HH:mm";
						break;
				}
				msub_setMeSize();
				msub_setMeValue(this.Text);
			}
			get
			{
				return m_intStyleMode;
			}
		}

		private int m_intFontSize;
		public override System.Drawing.Font Font
		{
			set
			{
				base.Font = value;
				m_intFontSize = (int)Math.Round(base.Font.Size);
				msub_setMeSize();
			}
			get
			{
				return base.Font;
			}
		}

		private string m_strFormat;
		public string FormatString
		{
			set
			{
				m_strFormat = value;
				msub_setMeSize();
				msub_setMeValue(this.Text);
			}
			get
			{
				return m_strFormat;
			}
		}

		private double m_dblValue;
		private System.DateTime m_datValue;
		private System.DateTime m_timValue;

		public string Value
		{
			set
			{
				// 値をセットしたときもメンバーに保存
				m_objMeValue = value;
				switch (m_intStyleMode)
				{
					case (int)gbas_Const.genm_StyleMode.intNoControl:
						msub_setMeValue(value);
						break;

					case (int)gbas_Const.genm_StyleMode.intNumeric:
						if (Versioned.IsNumeric(value))
						{
							m_dblValue = Conversions.ToDouble(value);
							msub_setMeValue(m_dblValue);
						}
						break;

					case (int)gbas_Const.genm_StyleMode.intDate:
						if (Information.IsDate(value))
						{
							m_datValue = Conversions.ToDate(value);
							msub_setMeValue(m_datValue);
						}
						break;

					case (int)gbas_Const.genm_StyleMode.intTime:
						if (Information.IsDate(value))
						{
							m_timValue = Conversions.ToDate(value);
							msub_setMeValue(m_timValue);
						}
						break;

					case (int)gbas_Const.genm_StyleMode.intUpperCase:
						msub_setMeValue(value);
						break;

					case (int)gbas_Const.genm_StyleMode.intLowerCase:
						msub_setMeValue(value);
						break;
				}
			}
			get
			{
				return base.Text;
			}

		}

		private void msub_setMeSize()
		{
			// 桁数によって幅を設定
			this.Width = (int)Math.Round((gbas_Const.gcst_intCharWidth * mfnc_intMaxLength() + gbas_Const.gcst_intCharBrank) / 9d * m_intFontSize);

			switch (m_intStyleMode)
			{
				case (int)gbas_Const.genm_StyleMode.intNumeric:
					// 数値はRight
					this.TextAlign = HorizontalAlignment.Right;
					break;
				case (int)gbas_Const.genm_StyleMode.intDate:
				case (int)gbas_Const.genm_StyleMode.intTime:
					// 日付、時刻はCenter
					this.TextAlign = HorizontalAlignment.Center;
					break;
			}
		}

		// カラムフォーマットから未整形時の最大桁数を求める
		private int mfnc_intMaxLength()
		{
			int intReturn = 0;
			int intCounter;

			string stFormatValue = "";
			string[] stFormats;
			intCounter = 0;

			switch (m_intStyleMode)
			{
				case (int)gbas_Const.genm_StyleMode.intNoControl:
				case (int)gbas_Const.genm_StyleMode.intUpperCase:
				case (int)gbas_Const.genm_StyleMode.intLowerCase:
					// 10桁に設定してあれば、最大で10桁入力できるようにする
					// Me.MaxFigureだと、Leftプロパティから桁数が分からないので
					// intMaxLengthから求める
					break;
				case (int)gbas_Const.genm_StyleMode.intNumeric:
					// 数値はFormatで設定したものから、桁数を算出する
					stFormatValue = Strings.Format(Conversions.ToDouble("1" + gbas_Module.Repeat("0", m_intMaxFigure - 1)), m_strFormat);
					stFormats = stFormatValue.Split('.');

					if (Information.UBound(stFormats, 1) == 1)
					{
						intCounter = stFormats[1].Length;
					}
					m_intMaxLength = stFormatValue.Length - intCounter;

					break;
				case (int)gbas_Const.genm_StyleMode.intDate:
				case (int)gbas_Const.genm_StyleMode.intTime:
					// 日付や時刻は書式の文字数分へらせておく
					m_intMaxLength = m_strFormat.Length;
					break;
			}

			// 関数の戻り値でもっていく
			return m_intMaxLength;
		}

		// TextBoxに表示できる値として、Formatをかけて渡すプロシージャ
		private void msub_setMeValue(object objValue)
		{
			System.DateTime datValue;
			double dblValue = 0;
			string stFormat = "";
			datValue = default(System.DateTime);

			// 値をTextに表示
			switch (m_intStyleMode)
			{
				case (int)gbas_Const.genm_StyleMode.intNoControl:
					this.Text = Conversions.ToString(objValue);
					break;

				case (int)gbas_Const.genm_StyleMode.intNumeric:
					if (Operators.CompareString(m_strFormat, "", false) == 0)
					{
						stFormat = "#,##0";
					}
					else
					{
						stFormat = m_strFormat;
					}
					if (Versioned.IsNumeric(RuntimeHelpers.GetObjectValue(objValue)))
					{
						dblValue = Conversions.ToDouble(objValue);
						this.Text = Strings.Format(dblValue, stFormat);
					}
					break;

				case (int)gbas_Const.genm_StyleMode.intDate:
					if (Operators.CompareString(m_strFormat, "", false) == 0)
					{
						stFormat = "yyyy/MM/dd";
					}
					else
					{
						stFormat = m_strFormat;
					}
					if (Information.IsDate(RuntimeHelpers.GetObjectValue(objValue)))
					{
						datValue = Conversions.ToDate(objValue);
						this.Text = Strings.Format(datValue, stFormat);
					}
					break;

				case (int)gbas_Const.genm_StyleMode.intTime:
					if (Operators.CompareString(m_strFormat, "", false) == 0)
					{
						stFormat = "HH:mm";
					}
					else
					{
						stFormat = m_strFormat;
					}
					if (Information.IsDate(RuntimeHelpers.GetObjectValue(objValue)))
					{
						datValue = Conversions.ToDate(objValue);
						this.Text = Strings.Format(datValue, stFormat);
					}
					break;

				case (int)gbas_Const.genm_StyleMode.intUpperCase:
					this.Text = Strings.StrConv(Conversions.ToString(objValue), VbStrConv.Uppercase, 0);
					break;

				case (int)gbas_Const.genm_StyleMode.intLowerCase:
					this.Text = Strings.StrConv(Conversions.ToString(objValue), VbStrConv.Lowercase, 0);
					break;
			}
		}
	}
}
