/*
 * Wraps one worksheet of an ExcelCreator workbook as a page template whose data cells are marked
 * with "#" followed by a number. AttachSheet reads the sheet's used area as the page size.
 * CreateCellAddresses then maps each marker number (the cell key) to its 1-based row and column,
 * and ClearPageValues wipes the markers. After that, values are read and written by key, shifted
 * by the active page's row offset. AddPage copies the template block below the last page, moves
 * that offset onto the new copy and clears its values. Every cell access first calls Activate, so
 * the workbook's current sheet is this one.
 */
using System.Collections.Generic;
using System.Drawing;
using Belsara.BaseCollections;
using Belsara.Utilitys;
using Xls = ExcelCreator;
using System.Text.RegularExpressions;

namespace Belsara.VirtualExcel
{
	public class ExcelSheet : DataCountKeyObjectItemBase<ExcelSheets, ExcelSheet>
	{
		#region Constants
		protected static class Constants
		{
			/// <summary>
			/// Marker prefix: a template cell whose text is this character followed only by digits,
			/// such as "#12", declares cell key 12.
			/// </summary>
			public static readonly string CellDataChar = "#";
		}
		#endregion

		#region Struct
		/// <summary>
		/// A 1-based row and column; every conversion to the workbook's Pos call subtracts 1 from
		/// each and passes the column first.
		/// </summary>
		public struct CellAddress
		{
			private int _row;
			private int _column;

			public CellAddress(int row, int col)
			{
				_row = row;
				_column = col;
			}
			public CellAddress(CellAddress item)
			{
				_row = item.Row;
				_column = item.Column;
			}

			public int Row
			{
				get { return _row; }
				set { _row = value; }
			}
			public int Column
			{
				get { return _column; }
				set { _column = value; }
			}
		}
		#endregion

		#region PageOrientations
		public enum PageOrientations
		{
			Portrait,
			Landscape,
		}
		#endregion

		#region BreakColCollection
		public class BreakColCollection : List<int>
		{
			private ExcelSheet _exSheet;
			public BreakColCollection(ExcelSheet exSheet)
			{
				_exSheet = exSheet;
			}
			public void Add(int col)
			{
				base.Add(col);
			}
			/// <summary>
			/// Stores the key's 1-based column, or 0 for an unregistered key; AddPage passes stored
			/// values straight to Pos as the column.
			/// </summary>
			public void AddCellKey(int cellKey)
			{
				base.Add(_exSheet.GetCol(cellKey));
			}
		}
		#endregion

		#region Fields
		private bool _activating = false;
		/// <summary>
		/// Maps each cell key to its address on the first page, filled by CreateCellAddresses; page
		/// offsets are added at access time and are not stored here.
		/// </summary>
		private Dictionary<int, CellAddress> _cellAddresses = new Dictionary<int,CellAddress>();
		/// <summary>
		/// Each address SetValue writes while there is only one vertical page, offsets included, so
		/// ClearPageValues can also blank values written outside marker cells once the page is
		/// copied.
		/// </summary>
		private List<CellAddress> _cellAddressesOfPage1 = new List<CellAddress>();
		private int _pageRows;
		private int _pageCols;
		private int _pageCountOfHorizon = 1;
		private int _pageCountOfVertical = 1;
		/// <summary>
		/// Row offset of the page being filled: 0 for the first page, and PageRows times (vertical
		/// count - 1) after AddPage.
		/// </summary>
		private int _activePageOffsetRow = 0;
		private BreakColCollection _breakCols = null;
		private PageOrientations _pageOrientation;
		#endregion

		#region Constructors
		public ExcelSheet(ExcelSheets ownerCollection, int key)
			: base(ownerCollection, key)
		{}
		#endregion

		#region Properties
		public ExcelBook Book
		{
			get { return _ownerCollection.Book; }
		}
		public Xls.XlsCreator XlBook
		{
			get { return _ownerCollection.XlBook; }
		}
		protected Dictionary<int, CellAddress> CellAddresses
		{
			get { return _cellAddresses; }
		}
		protected List<CellAddress> CellAddressesOfPage1
		{
			get { return _cellAddressesOfPage1; }
		}
		public override string Text
		{
			get { return _text; }
			set
			{
				if (value != _text)
				{
					string errorMessage;
					// The rename happens only when ItemOfText finds no sheet with the new name;
					// otherwise the old name stays and an error message is added to Book.Errors
					// instead of throwing.
					if (_ownerCollection.ItemOfText(value) == null)
					{
						_text = value;
						// SheetName acts on the sheet selected by SheetNo, so this sheet is
						// selected first.
						this.XlBook.SheetNo = this.IndexOf;
						this.XlBook.SheetName = value;
						// SheetNo is set back to the active sheet, so later writes still reach it.
						if (_ownerCollection.ActiveItem != null)
						{
							this.XlBook.SheetNo = _ownerCollection.ActiveItem.IndexOf;
						}
					}
					else
					{
						errorMessage = "[" + value + "] シート名は既に使用されています。";
						_ownerCollection.Book.Errors.Add(errorMessage);
					}
				}
			}
		}
		public BreakColCollection BreakCols
		{
			get
			{
				if (_breakCols == null)
				{
					_breakCols = new BreakColCollection(this);
				}
				return _breakCols;
			}
		}
		public int PageCountOfHorizon
		{
			get { return _pageCountOfHorizon; }
			set { _pageCountOfHorizon = value; }
		}
		public int PageCountOfVertical
		{
			get { return _pageCountOfVertical; }
			set { _pageCountOfVertical = value; }
		}
		public int PageCount
		{
			// Example: 2 horizontal by 3 vertical pages gives 6.
			get { return _pageCountOfHorizon * _pageCountOfVertical; }
		}
		public object GetValue(int cellKey)
		{
			return GetValue(cellKey, 0, 0);
		}
		/// <summary>
		/// Returns null for an unregistered key. Example: for a key at row 3 with offsetRow 1 on
		/// the second 40-row page, this reads row 3 + 1 + 40 = 44.
		/// </summary>
		public object GetValue(int cellKey, int offsetRow, int offsetCol)
		{
			CellAddress ca;
			object value = null;

			if (_cellAddresses.TryGetValue(cellKey, out ca))
			{
				value = GetValueByAddress(ca.Row + offsetRow + _activePageOffsetRow, ca.Column + offsetCol);
			}
			return value;
		}
		public void SetValue(int cellKey, object newValue)
		{
			SetValue(cellKey, 0, 0, newValue);
		}
		/// <summary>
		/// Decimals are converted to double before being written.
		/// </summary>
		public void SetValue(int cellKey, decimal newValue)
		{
			SetValue(cellKey, 0, 0, (double)newValue);
		}
		public void SetValue(int cellKey, int offsetRow, int offsetCol, decimal newValue)
		{
			SetValue(cellKey, offsetRow, offsetCol, (double)newValue);
		}
		/// <summary>
		/// An unregistered key writes nothing and adds an error message to Book.Errors.
		/// </summary>
		public void SetValue(int cellKey, int offsetRow, int offsetCol, object newValue)
		{
			CellAddress ca;
			if (_cellAddresses.TryGetValue(cellKey, out ca))
			{
				int row = ca.Row + offsetRow + _activePageOffsetRow;
				int col = ca.Column + offsetCol;
				SetValueByAddress(row, col, newValue);
				// Addresses are recorded only while the first page is being filled, because that
				// page is what AddPage copies and its values must then be cleared on each copy.
				if(_pageCountOfVertical == 1){
					_cellAddressesOfPage1.Add(new CellAddress(row, col));
				}
			}
			else
			{
				string errorMessage;
				errorMessage = "[" + _text + "] 登録されていないセルKeyが指定されました。セルKey=" + cellKey.ToString();
				_ownerCollection.Book.Errors.Add(errorMessage);
			}
		}
		/// <summary>
		/// Row and column are 1-based, while Pos takes the column first and is 0-based.
		/// </summary>
		public object GetValueByAddress(int row, int col)
		{
			object value = null;
			Activate();
			value = this.XlBook.Pos(col - 1, row - 1).Value;
			return value;
		}
		public void SetValueByAddress(int row, int col, object newValue)
		{
			Activate();
			this.XlBook.Pos(col - 1, row - 1).Value = newValue;
		}
		public void SetValueDblStr(int cellKey, string newValue)
		{
			SetValueDblStr(cellKey, 0, 0, newValue);
		}
		/// <summary>
		/// Empty text writes an empty string instead of being converted; a null string throws at
		/// Length.
		/// </summary>
		public void SetValueDblStr(int cellKey, int offsetRow, int offsetCol, string newValue)
		{
			if (newValue.Length > 0)
			{
				this.SetValue(cellKey, offsetRow, offsetCol, ConvertValue.ToDouble(newValue));
			}
			else
			{
				this.SetValue(cellKey, offsetRow, offsetCol, "");
			}
		}
		public PageOrientations PageOrientation
		{
			get { return _pageOrientation; }
			set { _pageOrientation = value; }
		}
		public int ActivePageOffsetRow
		{
			get { return _activePageOffsetRow; }
			protected set { _activePageOffsetRow = value; }
		}
		public int PageRows
		{
			get { return _pageRows; }
			protected set { _pageRows = value; }
		}
		public int PageCols
		{
			get { return _pageCols; }
			protected set { _pageCols = value; }
		}
		#endregion

		#region Methods
		public Xls.XlsCell Cell(int row, int col)
		{
			this.Activate();
			return this.XlBook.Pos(col - 1, row - 1);
		}
		public Xls.XlsCell Cell(int cellKey)
		{
			return this.Cell(cellKey, 0, 0);
		}
		/// <summary>
		/// Returns null for an unregistered key; otherwise it uses the same address rule as
		/// GetValue.
		/// </summary>
		public Xls.XlsCell Cell(int cellKey, int offsetRow, int offsetCol)
		{
			CellAddress ca;
			Xls.XlsCell cell = null;
			if (_cellAddresses.TryGetValue(cellKey, out ca))
			{
				cell = Cell(ca.Row + offsetRow + _activePageOffsetRow, ca.Column + offsetCol);
			}
			return cell;
		}

		/// <summary>
		/// Example with PageRows 40 and one vertical page: 0-based rows 0 to 39 are pasted at row
		/// 40 and their heights copied row by row. A break is set on row 40, the vertical count
		/// becomes 2 and the active offset becomes 40.
		/// </summary>
		public void AddPage()
		{
			Xls.XlsCreator book = this.XlBook;

			Activate();

			//copy and paste of page
			book.Pos(0, 0, _pageCols - 1, _pageRows - 1).Copy();
			book.Pos(0, _pageRows * _pageCountOfVertical).Paste();

			//copy rowSpan
			for (int row = 0; row < _pageRows; row++)
			{
				double rowSpan = book.Pos(0, row).RowHeight2;
				book.Pos(0, _pageRows * _pageCountOfVertical + row).RowHeight2 = rowSpan;
			}

			//page break
			if (this._pageCountOfHorizon == 1 && this.BreakCols.Count == 0)
			{
				book.Pos(0, _pageRows * _pageCountOfVertical).Break = true;
			}
			else
			{
				foreach (int col in this.BreakCols)
				{
					book.Pos(col, _pageRows * _pageCountOfVertical).Break = true;
				}
			}

			// The count is raised before the offset is derived from it. ClearPageValues has to run
			// after the offset moves so it blanks the new copy and not the previous page.
			_pageCountOfVertical++;
			_activePageOffsetRow = _pageRows * (_pageCountOfVertical - 1);
			ClearPageValues();
		}
		protected void ClearPageValues()
		{
			Xls.XlsCreator book = this.XlBook;
			Activate();
			// The active offset is added for both lists, so only the active page is cleared; on
			// the first page this also removes the "#n" marker texts.
			foreach (CellAddress ca in _cellAddresses.Values)
			{
				book.Pos(ca.Column - 1, ca.Row - 1 + _activePageOffsetRow).Clear(Xls.xlClearMode.xlValue);
			}
			foreach (CellAddress ca in _cellAddressesOfPage1)
			{
				book.Pos(ca.Column - 1, ca.Row - 1 + _activePageOffsetRow).Clear(Xls.xlClearMode.xlValue);
			}
		}
		/// <summary>
		/// Copies the other sheet's page layout, cell-key tables and break columns into this
		/// sheet's own collections, so later changes to either sheet stay separate.
		/// </summary>
		public override void Import(ExcelSheet item)
		{
			base.Import(item);

			this.CellAddresses.Clear();
			foreach (KeyValuePair<int, CellAddress> kvp in item.CellAddresses)
			{
				this.CellAddresses.Add(kvp.Key, new CellAddress(kvp.Value));
			}

			this.CellAddressesOfPage1.Clear();
			foreach (CellAddress ca in item.CellAddressesOfPage1)
			{
				this.CellAddressesOfPage1.Add(new CellAddress(ca));
			}

			this.PageCountOfHorizon = item.PageCountOfHorizon;
			this.PageCountOfVertical = item.PageCountOfVertical;
			this.PageRows = item.PageRows;
			this.PageCols = item.PageCols;
			this.ActivePageOffsetRow = item.ActivePageOffsetRow;
			this.BreakCols.Clear();
			this.BreakCols.AddRange(item.BreakCols);
			this.PageOrientation = item.PageOrientation;
		}
		public void SetMargin(PrintPageMargin margin)
		{
			PrintPageMargin pm;
			pm = margin.Clone();
			// In Landscape each margin moves to the other side (left takes top, top takes left,
			// right takes bottom, bottom takes right), and header and footer grow by the
			// difference to keep their gap to the moved edge. Example: Left 25, Top 20, Header 10
			// becomes Left 20, Top 25, Header 15.
			if (_pageOrientation == PageOrientations.Landscape)
			{
				pm.Left = margin.Top;
				pm.Top = margin.Left;
				pm.Right = margin.Bottom;
				pm.Bottom = margin.Right;
				pm.Header = margin.Header + (margin.Left - margin.Top);
				pm.Footer = margin.Footer + (margin.Right - margin.Bottom);
			}
			this.Activate();
			this.XlBook.Margin(pm.Left, pm.Right, pm.Top, pm.Bottom, pm.Header, pm.Footer);
		}
		/// <summary>
		/// Takes 1-based, row-first arguments and hands PrintArea 0-based, column-first ones.
		/// </summary>
		public void SetPrintArea(int startRow, int startCol, int endRow, int endCol)
		{
			this.Activate();
			this.XlBook.PrintArea(startCol - 1, startRow - 1, endCol - 1, endRow - 1);
		}
		public void InsertRow(int insertRowNum, int insertRowCnt)
		{
			Xls.XlsCreator book = this.XlBook;

			Activate();

			// The first inserted row gets a copy of the row above it and then its values are
			// cleared at Pos(0, row); insertRowNum must be at least 2 because the row above is
			// read.
			book.RowInsert(insertRowNum - 1, insertRowCnt);
			book.RowCopy(insertRowNum - 2, insertRowNum - 1);
			book.Pos(0, insertRowNum - 1).Clear(Xls.xlClearMode.xlValue);
		}
		public void DeleteRow(int deleteRowNum, int deleteRowCnt)
		{
			Xls.XlsCreator book = this.XlBook;

			Activate();

			book.RowDelete(deleteRowNum - 1, deleteRowCnt);
		}
		/// <summary>
		/// Arguments here are column first, unlike the row-first methods above; both corners are
		/// 1-based.
		/// </summary>
		public void JointCell(int col1, int row1, int col2, int row2)
		{
			Xls.XlsCreator book = this.XlBook;

			Activate();
            book.Pos(col1 - 1, row1 - 1, col2 - 1, row2 - 1).Attr.Joint = true;
		}
		
		/// <summary>
		/// Selects this sheet in the workbook as both ActiveSheet and the SheetNo that later calls
		/// use, then records it as the collection's ActiveItem. The _activating flag stops the
		/// loop: that setter calls Activate again, which then returns at once.
		/// </summary>
		public void Activate()
		{
			if (_ownerCollection.ActiveItem != this && !_activating)
			{
				_activating = true;

				int sheetNo = this.IndexOf;
				_ownerCollection.XlBook.ActiveSheet = sheetNo;
				_ownerCollection.XlBook.SheetNo = sheetNo;
				_ownerCollection.ActiveItem = this;

				_activating = false;
			}
		}

		/// <summary>
		/// Scans only the PageRows by PageCols area, so both must be set first. Example: "#7" at
		/// row 3, column 2 maps key 7 to (3, 2); "#", "#7a" and "x7" are skipped, and for a
		/// repeated key the first one found row by row wins.
		/// </summary>
		protected void CreateCellAddresses()
		{
			Xls.XlsCreator book = this.XlBook;
			string str;
			int key;

			Activate();
			_cellAddresses.Clear();
			for (int row = 1; row <= _pageRows; row++)
			{
				for (int col = 1; col <= _pageCols; col++)
				{
					str = book.Pos(col - 1, row - 1).Str;
					if (str != null)
					{
						if (str.Length >= 2 && str.Substring(0, 1) == Constants.CellDataChar && Regex.IsMatch(str.Substring(1), "^[0-9]+$")) //最初のひと文字目が指定文字で、2文字目以降が数値の場合
						{
							key = ConvertValue.ToInt(str.Substring(1));
							if (!_cellAddresses.ContainsKey(key))
							{
								_cellAddresses.Add(key, new CellAddress(row, col));
							}
						}
					}
				}
			}
		}
		/// <summary>
		/// The sheet name goes into _text directly, bypassing the Text setter's duplicate check and
		/// rename. MaxArea plus one gives the page size; for example, a Height of 39 gives 40 page
		/// rows. Keys must be mapped before ClearPageValues, which clears at those addresses.
		/// </summary>
		public void AttachSheet(int sheetNo)
		{
			Xls.XlsCreator book = this.XlBook;

			book.SheetNo = sheetNo;
			this._text = book.SheetName;
			Size size = book.MaxArea();
			this.PageRows = size.Height + 1;
			this.PageCols = size.Width + 1;

			CreateCellAddresses();

			ClearPageValues();
		}
		/// <summary>
		/// Returns 0 for an unregistered key, a value no 1-based address can have.
		/// </summary>
		public int GetCol(int cellKey)
		{
			CellAddress ca;
			int col = 0;
			if (_cellAddresses.TryGetValue(cellKey, out ca))
			{
				col = ca.Column;
			}
			return col;
		}
		public int GetRow(int cellKey)
		{
			CellAddress ca;
			int row = 0;
			if (_cellAddresses.TryGetValue(cellKey, out ca))
			{
				row = ca.Row;
			}
			return row;
		}
		/// <summary>
		/// Example: a key at row 3 on the second 40-row page gives 43; an unregistered key gives
		/// just the offset.
		/// </summary>
		public int GetRowOfActivePage(int cellKey)
		{
			return _activePageOffsetRow + GetRow(cellKey);
		}
		#endregion
	}
}
