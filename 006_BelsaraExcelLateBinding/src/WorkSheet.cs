namespace Belsara.ExcelLateBinding
{
	using System;
	using System.Runtime.InteropServices;

	/// <summary>
	/// Summary description for WorkSheet.
	/// </summary>
	public class WorkSheet: IDisposable
	{
		/// <summary>
		/// True once the object has been disposed
		/// </summary>
		protected bool _disposed = false;
		
		/// <summary>
		/// Excel COM object
		/// </summary>
		protected object _excelObject;
				
		/// <summary>
		/// Public constructor
		/// </summary>
		/// <param name="workSheetObj">Excel workSheet instance</param>
		public WorkSheet( object workSheetObj )
	    {
			// Dispose calls Marshal.ReleaseComObject on this reference, so code that shares the
			// same object should not use it after this wrapper is disposed.
			_excelObject = workSheetObj;				
	    }
		
		#region IDisposable Members

        public void Dispose()
        {
            this.Dispose(true);
            // Take yourself off the Finalization queue 
            // to prevent finalization code for this object
            // from executing a second time.
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Only the explicit path (disposing true) releases the COM reference. In both cases the
        /// field is cleared and _disposed is set, so repeat calls do nothing and any later member
        /// call fails on the null field.
        /// </summary>
        protected virtual void Dispose(bool disposing)
        {
            if (!_disposed)
            {
                if (disposing)
                {
                    if (_excelObject != null)
                    {
                        ComObject.Release(_excelObject);
                    }
                }
                _excelObject = null;
            }
			_disposed = true;
        }

		#endregion
				
		/// <summary>
		/// Activates Excel object
		/// </summary>
		public void Activate()
		{
			_excelObject.GetType().InvokeMember("Activate",System.Reflection.BindingFlags.InvokeMethod,null,_excelObject,null);
		}

		/// <summary>
		/// Get underlying Excel object, for advanced usage
		/// </summary>
		public object WorkSheetObj
		{
			get
			{
				// The raw reference stays owned by this wrapper and is released when the wrapper
				// is disposed.
				return _excelObject;
			}
			
		}

		/// <summary>
		/// Print out work sheet
		/// </summary>
		public void PrintOut()
		{
			PrintOut(null, null, null, null, null, null, null, null);
		}

        /// <summary>
        /// Print out work sheet
        /// </summary>
        public void PrintOut(Object from, Object to, Object copies, Object preview, Object activePrinter, Object printToFile, Object collate, Object prToFileName)
        {
            // The slots follow PrintOut's positional argument order, and any argument left unset
            // is passed as null.
            Object[] parameters = new Object[8];
            parameters[0] = from;
            parameters[1] = to;
            parameters[2] = copies;
            parameters[3] = preview;
            parameters[4] = activePrinter;
            parameters[5] = printToFile;
            parameters[6] = collate;
            parameters[7] = prToFileName;

            // Make sure not all parameters are empty
            // otherwise, an error could be raised
            bool allEmpty = true;
            foreach (Object obj in parameters)
            {
                if (obj != null)
                {
                    allEmpty = false;
                    break;
                }
            }
            // A null array makes InvokeMember call PrintOut with no arguments at all, instead of
            // eight nulls.
            if (allEmpty)
            {
                parameters = null;
            }

            _excelObject.GetType().InvokeMember("PrintOut", System.Reflection.BindingFlags.InvokeMethod, null, _excelObject, parameters);
        }

		/// <summary>
		/// Page Setup on the WorkSheet
		/// </summary>
		public PageSetup PageSetup()
		{
			object pageSetupObj = _excelObject.GetType().InvokeMember("PageSetup",System.Reflection.BindingFlags.GetProperty,null,_excelObject,null);
			// Like every wrapper returned here, the PageSetup is the caller's to dispose.
			return new PageSetup(pageSetupObj);
		}

		/// <summary>
		/// Returns a Range object that represents the used range of the range.
		/// </summary>
		public Range UsedRange()
		{
			object rangeObj = _excelObject.GetType().InvokeMember("UsedRange",System.Reflection.BindingFlags.GetProperty,null,_excelObject,null);
			return new Range(rangeObj);
		}

		/// <summary>
		/// Cells in a WorkSheet
		/// </summary>
		/// <param name="cell1">Cell</param>
		/// <returns>Range of the given cell</returns>
		public Range Range(Range cell1)
		{
			Object [] paramArray = new Object[1];
			// Only the underlying COM object is passed on, and cell1 stays owned by the caller.
			paramArray[0] = cell1.ExcelObject;
			object rangeObj = _excelObject.GetType().InvokeMember("Range",System.Reflection.BindingFlags.GetProperty,null,_excelObject,paramArray);
			return new Range(rangeObj);
		}

		/// <summary>
		/// Cells in a WorkSheet
		/// </summary>
		/// <param name="cell1">Cell from</param>
		/// <param name="cell2">Cell to</param>
		/// <returns>Range of the given cell</returns>
		public Range Range(Range cell1, Range cell2)
		{
			Object [] paramArray = new Object[2];
			paramArray[0] = cell1.ExcelObject;
			paramArray[1] = cell2.ExcelObject;
			object rangeObj = _excelObject.GetType().InvokeMember("Range",System.Reflection.BindingFlags.GetProperty,null,_excelObject,paramArray);
			return new Range(rangeObj);
		}

		/// <summary>
		/// Cells in a WorkSheet
		/// </summary>
		/// <param name="rowIndex1">Row Index (from, 1-based)</param>
		/// <param name="columnIndex1">Column Index (from, 1-based)</param>
		/// <param name="rowIndex2">Row Index (to, 1-based)</param>
		/// <param name="columnIndex2">Column Index  (to, 1-based)</param>
		/// <returns>Range of the given cell</returns>
		public Range Range(int rowIndex1, int columnIndex1, int rowIndex2, int columnIndex2)
		{
			// Both corners use 1-based indexes. For example, (2, 1, 5, 3) spans row 2 column 1
			// through row 5 column 3.
			Range cell1= Cells(rowIndex1,columnIndex1);
			Range cell2= Cells(rowIndex2,columnIndex2);
			Range range = Range(cell1,cell2);
			// The corner wrappers are disposed only after Range(cell1, cell2) has used their
			// objects. The combined range is returned undisposed for the caller.
			cell1.Dispose();
			cell2.Dispose();
			return range;
		}

		/// <summary>
		/// Returns a Range Object that represent all the cells in a WorkSheet
		/// </summary>
		/// <returns>All the cells in a WorkSheet</returns>
		public Range Cells()
		{
			object rangeObj = _excelObject.GetType().InvokeMember("Cells",System.Reflection.BindingFlags.GetProperty,null,_excelObject,null);
			return new Range(rangeObj);
		}

		/// <summary>
		/// Cell in a WorkSheet
		/// </summary>
		/// <param name="rowIndex">Row Index (1-based)</param>
		/// <param name="columnIndex">Column Index (1-based)</param>
		/// <returns>The given cell</returns>
		public Range Cells(int rowIndex, int columnIndex)
		{
			Object [] paramArray = new Object[2];
			// Row comes first, then column, both 1-based as Excel's Cells expects.
			paramArray[0] = rowIndex;
			paramArray[1] = columnIndex;
			object rangeObj = _excelObject.GetType().InvokeMember("Cells",System.Reflection.BindingFlags.GetProperty,null,_excelObject,paramArray);
			return new Range(rangeObj);
		}

		/// <summary>
		/// Rows in a Range
		/// </summary>
		/// <returns>All the rows in the WorkSheet</returns>
		public Range Rows()
		{
			object rangeObj = _excelObject.GetType().InvokeMember("Rows",System.Reflection.BindingFlags.GetProperty,null,_excelObject,null);
			return new Range(rangeObj);
		}

		/// <summary>
		/// Row in a WorkSheet
		/// </summary>
		/// <param name="rowIndex">Row Index (1-based)</param>
		/// <returns>The given row</returns>
		public Range Rows(int rowIndex)
		{
			Object [] paramArray = new Object[1];
			paramArray[0] = rowIndex;
			object rangeObj = _excelObject.GetType().InvokeMember("Rows",System.Reflection.BindingFlags.GetProperty,null,_excelObject,paramArray);
			return new Range(rangeObj);
		}
				
		/// <summary>
		/// Rows in a WorkSheet
		/// </summary>
		/// <param name="firstRow">First Row Index (1-based)</param>
		/// <param name="lastRow">Last Row Index (1-based)</param>
		/// <returns>Rows in a WorkSheet</returns>
		public Range Rows(int firstRow, int lastRow)
		{
			// Builds an A1-style row span, so 3 and 10 give "3:10". The "#######" format prints no
			// digits for zero, so both indexes must be 1 or more.
			string rows=firstRow.ToString("#######")+":"+lastRow.ToString("#######");
			Object [] paramArray = new Object[1];
			paramArray[0] = rows;
			object rangeObj = _excelObject.GetType().InvokeMember("Rows",System.Reflection.BindingFlags.GetProperty,null,_excelObject,paramArray);
			return new Range(rangeObj);
		}
		
		/// <summary>
		/// Columns in a WorkSheet
		/// </summary>
		/// <returns>Columns in a WorkSheet</returns>
		public Range Columns()
		{
			object rangeObj = _excelObject.GetType().InvokeMember("Columns",System.Reflection.BindingFlags.GetProperty,null,_excelObject,null);
			return new Range(rangeObj);
		}

		/// <summary>
		/// Columns in a WorkSheet
		/// </summary>
		/// <param name="columnIndex">Column Index (1-based)</param>
		/// <returns>Column in a WorkSheet</returns>
		public Range Columns(int columnIndex)
		{
			Object [] paramArray = new Object[1];
			paramArray[0] = columnIndex;
			object rangeObj = _excelObject.GetType().InvokeMember("Columns",System.Reflection.BindingFlags.GetProperty,null,_excelObject,paramArray);
			return new Range(rangeObj);
		}
		
		/// <summary>
		/// Select WorkSheet in Excel
		/// </summary>
		/// <param name="replace">true/flase, to replace the selection or not</param>
		public void Select(bool replace)
		{
			Object [] paramArray = new Object[1];
			paramArray[0] = replace;
			// replace is passed as Select's only argument.
			_excelObject.GetType().InvokeMember("Select",System.Reflection.BindingFlags.InvokeMethod,null,_excelObject,paramArray);
		}


        /// <summary>
        /// Get ChartObjects
        /// </summary>
        public ChartObjects ChartObjects()
        {
            object chartObjectsObj = _excelObject.GetType().InvokeMember("ChartObjects", System.Reflection.BindingFlags.GetProperty, null, _excelObject, null);
            return new ChartObjects(chartObjectsObj);
        }

        /// <summary>
        /// Get Shapes
        /// </summary>
        public Shapes Shapes()
        {
            object shapesObj = _excelObject.GetType().InvokeMember("Shapes", System.Reflection.BindingFlags.GetProperty, null, _excelObject, null);
            // The Shapes wrapper also receives this sheet along with the collection object.
            return new Shapes(this, shapesObj);
        }

		/// <summary>
		/// Copy a WorkSheet to the given position
		/// </summary>
		/// <param name="workSheet">WorkSheet instance</param>
		/// <param name="position">Postion</param>
		public void Copy(WorkSheet workSheet, SheetPosition position)
		{
			if (workSheet != null)
			{
				// A null target sheet, or any position other than Before or After, copies nothing.
				switch(position)
				{
					case SheetPosition.Before:
						object [] paramArrayBefore = new Object[2];
						paramArrayBefore[0] = workSheet._excelObject;
						// Type.Missing leaves the After argument unspecified, so the copy is
						// placed only relative to Before. The After case below mirrors this with
						// the slots swapped.
						paramArrayBefore[1] = Type.Missing;
						_excelObject.GetType().InvokeMember("Copy",System.Reflection.BindingFlags.InvokeMethod,null,_excelObject,paramArrayBefore);
						break;
					case SheetPosition.After:
						object [] paramArrayAfter = new Object[2];
						paramArrayAfter[0] = Type.Missing;
						paramArrayAfter[1] = workSheet._excelObject;
						_excelObject.GetType().InvokeMember("Copy",System.Reflection.BindingFlags.InvokeMethod,null,_excelObject,paramArrayAfter);
						break;
				}
			}
		}

		/// <summary>
		/// Name of the WorkSheet
		/// </summary>
	    public  string Name
        {
            get
            {
                object nameObj=_excelObject.GetType().InvokeMember("Name",System.Reflection.BindingFlags.GetProperty,null,_excelObject,null);
                // The cast throws if Name does not come back as a string.
                return (string)nameObj;
            }
            set
            {
                string oldName = this.Name;
                Object [] paramArray = new Object[1];
                paramArray[0] = value;
                _excelObject.GetType().InvokeMember("Name",System.Reflection.BindingFlags.SetProperty,null,_excelObject,paramArray);         
            }
        }

		/// <summary>
		/// Delete a WorkSheet
		/// </summary>
		public void Delete()
		{
			string name = (string)_excelObject.GetType().InvokeMember("Name",System.Reflection.BindingFlags.GetProperty,null,_excelObject,null);
			_excelObject.GetType().InvokeMember("Delete",System.Reflection.BindingFlags.InvokeMethod,null,_excelObject,null);
		}

		/// <summary>
		/// Protect a WorkSheet
		/// </summary>
		public void Protect()
		{
			string name = (string)_excelObject.GetType().InvokeMember("Name",System.Reflection.BindingFlags.GetProperty,null,_excelObject,null);
			_excelObject.GetType().InvokeMember("Protect",System.Reflection.BindingFlags.InvokeMethod,null,_excelObject,null);
		}

		/// <summary>
		/// Protect a WorkSheet
		/// </summary>
		/// <param name="password">Password</param>
		public void Protect(string password)
		{
			string name = (string)_excelObject.GetType().InvokeMember("Name",System.Reflection.BindingFlags.GetProperty,null,_excelObject,null);
			Object [] paramArray = new Object[1];
			paramArray[0] = password;
			_excelObject.GetType().InvokeMember("Protect",System.Reflection.BindingFlags.InvokeMethod,null,_excelObject,paramArray);
		}

		/// <summary>
		/// UnProtect a WorkSheet
		/// </summary>
		public void UnProtect()
		{
			string name = (string)_excelObject.GetType().InvokeMember("Name",System.Reflection.BindingFlags.GetProperty,null,_excelObject,null);
			_excelObject.GetType().InvokeMember("UnProtect",System.Reflection.BindingFlags.InvokeMethod,null,_excelObject,null);
		}

		/// <summary>
		/// Move WorkSheet
		/// </summary>
		/// <param name="position">Position</param>
		/// <param name="workSheet">WorkSheet</param>
		public void Move(SheetPosition position, WorkSheet workSheet)
		{
			if (workSheet != null)
			{
				// A null target sheet, or any position other than Before or After, moves nothing.
				// Type.Missing fills whichever of Before or After is unused.
				switch(position)
				{
					case SheetPosition.Before:
						object [] paramArrayBefore = new Object[2];
						paramArrayBefore[0] = workSheet._excelObject;
						paramArrayBefore[1] = Type.Missing;
						_excelObject.GetType().InvokeMember("Move",System.Reflection.BindingFlags.InvokeMethod,null,_excelObject,paramArrayBefore);
						break;
					case SheetPosition.After:
						object [] paramArrayAfter = new Object[2];
						paramArrayAfter[0] = Type.Missing;
						paramArrayAfter[1] = workSheet._excelObject;
						_excelObject.GetType().InvokeMember("Move",System.Reflection.BindingFlags.InvokeMethod,null,_excelObject,paramArrayAfter);
						break;
				}
			}
		}
	}
}
