/*
 * Holds the ExcelSheet items of one ExcelBook and keeps them in step with the book's XlsCreator
 * workbook. ActiveItem and ExcelSheet.Activate call each other, each guarded by its own flag, so
 * selecting a sheet from either side updates both. Remove and Copy act on the workbook first,
 * locating sheets by name through SheetNo2, and only then update the collection.
 */
using System.Collections.Generic;
using Belsara.BaseCollections;
using Xls = ExcelCreator;

namespace Belsara.VirtualExcel
{
	public class ExcelSheets : DataCountKeyCollectionBase<ExcelSheets, ExcelSheet>
	{
		#region Fields
		private ExcelBook _book;
		private ExcelSheet _activeItem;
		private bool _activating = false;
		#endregion

		#region Constructors
		public ExcelSheets(ExcelBook book)
		{
			_book = book;
		}
		#endregion

		#region Properties
		public ExcelBook Book
		{
			get { return _book; }
		}
		public Xls.XlsCreator XlBook
		{
			get { return _book.XlBook; }
		}
		public ExcelSheet ActiveItem
		{
			get { return _activeItem; }
			set
			{
				// The flag stops the return call from value.Activate, which sets ActiveItem again;
				// null clears the active item without touching the workbook.
				if (value != _activeItem && !_activating)
				{
					_activating = true;

					if(value != null){
						value.Activate();
					}
					_activeItem = value;

					_activating = false;
				}
			}
		}
		public ExcelSheet this[string text]
		{
			get { return this.ItemOfText(text); }
		}
		#endregion

		#region Methods
		protected override void Dispose(bool disposing)
		{
			if (!_disposed)
			{
				_book = null;
				base.Dispose(disposing);
			}
		}
		/// <summary>
		/// The collection item is removed only when the workbook reports no error for the delete; a
		/// removed active sheet leaves ActiveItem null.
		/// </summary>
		public override bool Remove(ExcelSheet sheet)
		{
			bool ret = false;
			XlBook.DelSheet(XlBook.SheetNo2(sheet.Text), 1);
			if (XlBook.ErrorNo == Xls.xlErrorNo.xlOkay)
			{
				if(sheet == _activeItem){
					_activeItem = null;
				}
				ret = base.Remove(sheet);
			}
			return ret;
		}
		public override void RemoveAt(int index)
		{
			this.Remove(this.ItemAt(index));
		}
		public ExcelSheet Copy(ExcelSheet sourceSheet, string newSheetName)
		{
			return Copy(sourceSheet, newSheetName, null);
		}
		public ExcelSheet Copy(ExcelSheet sourceSheet, string newSheetName, ExcelSheet insertAfterSheet)
		{
			return Copy(sourceSheet, newSheetName, insertAfterSheet, null);
		}
		/// <summary>
		/// The position defaults to the end (Count), and insertAfterSheet wins over
		/// insertBeforeSheet; a copy after workbook position 1 goes to 2. Import runs before Text
		/// is set, so the new name is the one that remains.
		/// </summary>
		public ExcelSheet Copy(ExcelSheet sourceSheet, string newSheetName, ExcelSheet insertAfterSheet, ExcelSheet insertBeforeSheet)
		{
			ExcelSheet newSheet = null;
			int index = this.Count;

			if (insertAfterSheet != null)
			{
				index = XlBook.SheetNo2(insertAfterSheet.Text) + 1;
			}
			else if (insertBeforeSheet != null)
			{
				index = XlBook.SheetNo2(insertBeforeSheet.Text);
			}
			XlBook.CopySheet(XlBook.SheetNo2(sourceSheet.Text), index, newSheetName);
			newSheet = base.Add();
			if (insertAfterSheet != null || insertBeforeSheet != null)
			{
				this.SetIndex(newSheet, index);
			}
			newSheet.Import(sourceSheet);
			newSheet.Text = newSheetName;
			return newSheet;
		}
		#endregion
	}
}
