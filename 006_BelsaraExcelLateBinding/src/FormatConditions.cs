namespace Belsara.ExcelLateBinding
{
	using System;
    using System.Runtime.InteropServices;
    /// <summary>
	/// This object represents a collection of conditional format criteria.
	/// This object is part of Excel object model, hierarchical position: <
	/// Application <- Workbook <- Worksheet <- Range
	/// </summary>
    public class FormatConditions : IDisposable
	{
        /// <summary>
        /// Executing Excel object
        /// </summary>
        protected object _excelObject;
        protected bool _disposed = false;

        /// <summary>
        /// Public constructor
        /// </summary>
        /// <param name="formatConditionCollectionObj">Excel format conditions instance</param>
        public FormatConditions(object formatConditionCollectionObj)
        {
            _excelObject = formatConditionCollectionObj;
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
        /// Only explicit disposal releases the COM object. The flag makes repeat calls no-ops.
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
        /// Type of possible format conditions.
        /// This enum is part of Excel object model, hierarchical position: <
        /// Application <- Worksheet <- Range <- FormatConditions <- FormatCondition <- .
        /// </summary>
		public enum XlFormatConditionTypeEnum : int 
		{
			/// <summary>
			/// These values are passed straight to Excel, so they must equal Excel's own numbers
			/// for the matching constants.
			/// </summary>
			xlCellValue = 1,
			xlExpression = 2,
		}

		/// <summary>
		/// Type of possible operator for format conditions.
		/// This enum is part of Excel object model, hierarchical position: <
		/// Application <- Worksheet <- Range <- FormatConditions <- FormatCondition <- .
		/// </summary>
		public enum XlFormatConditionOperatorEnum : int 
		{
			xlLess = 6,
		}



		/// <summary>
		/// Returns the number of objects in the collection.
		/// </summary>
		public int Count
		{
			get
			{
				// The unboxing cast requires Count to come back as a boxed Int32, and any other
				// numeric type throws.
				return (Int32)_excelObject.GetType().InvokeMember("Count",System.Reflection.BindingFlags.GetProperty,null,_excelObject,null);
			}
		}

		/// <summary>
		/// Returns a FormatCondition representing a single condition
		/// </summary>
		/// <param name="index">index 0-based. Excel indexes are 1-based</param>
		/// <returns>format condition</returns>
		public FormatCondition item(int index)
		{
			// +1, Microsoft indexes collections starting from 1
			Object [] paramArray = new Object[1];
			paramArray[0] = index + 1;
			// Item is invoked as a method here, with the shifted index as its only argument.
			object formatConditionObj = _excelObject.GetType().InvokeMember("Item",System.Reflection.BindingFlags.InvokeMethod,null,_excelObject,paramArray);
		
			return new FormatCondition(formatConditionObj);
		}

		/// <summary>
		/// Add format conditions to a range of cells.
		/// </summary>
		/// <param name="XlType">Required XlFormatConditionType. The type of
		/// format condition.</param>
		/// <param name="xlCalc">Operator of the condition</param>
		/// <param name="Formula1">First value or expression</param>
		/// <param name="Formula2">Second value or expression</param>
		/// <returns>new conditional format</returns>
		public FormatConditions Add(XlFormatConditionTypeEnum XlType, XlFormatConditionOperatorEnum xlCalc, Object Formula1, Object Formula2 )
		{
			Object format = null;
			Object [] paramArrayAdd = new Object[4];
			// Arguments go in Excel's positional order: type, operator, first formula, second
			// formula.
			paramArrayAdd[0] = XlType;
			paramArrayAdd[1] = xlCalc;
			paramArrayAdd[2] = Formula1;
			paramArrayAdd[3] = Formula2;
			format = _excelObject.GetType().InvokeMember("Add",System.Reflection.BindingFlags.InvokeMethod,null,_excelObject,paramArrayAdd);
		
			// Add's result is wrapped as a new FormatConditions, separate from this one, and the
			// caller owns and disposes it.
			return new FormatConditions(format);	
		}

		/// <summary>
		/// Delete this format conditions
		/// </summary>
		public void Delete()
		{
			// This removes the conditions in Excel, but the wrapper itself still needs Dispose.
			_excelObject.GetType().InvokeMember("Delete",System.Reflection.BindingFlags.InvokeMethod,null,_excelObject,null);
		}
	}
}
