/*
 * Holds six print margins as integers with defaults, plus a Saved flag that each changing margin
 * setter clears. The _cm properties divide by 10, so Left 20 reads as 2.0. Header and Footer fall
 * back to Top and Bottom while UseHeader or Usefooter is off. Clone gives a memberwise copy, which
 * SetMargin edits instead of the caller's object.
 */
namespace Belsara.VirtualExcel
{
	public class PrintPageMargin
	{
		#region フィールド
		private int _left = 20;
		private int _top = 20;
		private int _right = 5;
		private int _bottom = 5;
		private int _header = 10;
		private int _footer = 10;
		private bool _useHeader = true;
		private bool _useFooter = true;
		/// <summary>
		/// Setting a margin to its current value, or changing UseHeader or Usefooter, leaves this
		/// flag as it is.
		/// </summary>
		private bool _saved = true;
		#endregion

		#region プロパティ
		public bool Saved
		{
			get { return _saved; }
			set { _saved = value; }
		}
		public int Left
		{
			get { return _left; }
			set
			{
				if (_left != value)
				{
					_left = value;
					_saved = false;
				}
			}
		}
		public int Top
		{
			get { return _top; }
			set
			{
				if (_top != value)
				{
					_top = value;
					_saved = false;
				}
			}
		}
		public int Right
		{
			get { return _right; }
			set
			{
				if (_right != value)
				{
					_right = value;
					_saved = false;
				}
			}
		}
		public int Bottom
		{
			get { return _bottom; }
			set
			{
				if (_bottom != value)
				{
					_bottom = value;
					_saved = false;
				}
			}
		}
		public int Header
		{
			get
			{
				// The stored header is kept while UseHeader is off; it is just not returned, and
				// setting it still clears Saved.
				return (_useHeader ? _header : _top);
			}
			set
			{
				if (_header != value)
				{
					_header = value;
					_saved = false;
				}
			}
		}
		public int Footer
		{
			get
			{
				return (_useFooter ? _footer : _bottom);
			}
			set
			{
				if (_footer != value)
				{
					_footer = value;
					_saved = false;
				}
			}
		}
		public bool UseHeader
		{
			get { return _useHeader; }
			set { _useHeader = value; }
		}
		public bool Usefooter
		{
			get { return _useFooter; }
			set { _useFooter = value; }
		}
		public decimal Left_cm
		{
			get { return (decimal)this.Left / 10; }
		}
		public decimal Top_cm
		{
			get { return (decimal)this.Top / 10; }
		}
		public decimal Right_cm
		{
			get { return (decimal)this.Right / 10; }
		}
		public decimal Bottom_cm
		{
			get { return (decimal)this.Bottom / 10; }
		}
		#endregion

		#region メソッド
		public PrintPageMargin Clone()
		{
			return (PrintPageMargin)this.MemberwiseClone();
		}
		#endregion
	}
}
