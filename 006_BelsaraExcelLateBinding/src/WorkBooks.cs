namespace Belsara.ExcelLateBinding
{
	using System;
    using System.Runtime.InteropServices;
    /// <summary>
	/// Summary description for Excel WorkBooks
	/// </summary>
    public class WorkBooks : IDisposable
	{
        /// <summary>
        /// Executing Excel object
        /// </summary>
        protected object _excelObject;
        protected bool _disposed = false;

        /// <summary>
        /// Public constructor
        /// </summary>
        /// <param name="workBooksObj">Excel workbooks instance</param>
        public WorkBooks(object workBooksObj)
        {
            _excelObject = workBooksObj;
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
		/// Returns the number of objects in the collection.(Read-only Long.)
		/// </summary>
		public Int32 Count
		{
			get
			{
				// The unboxing cast requires Count to come back as a boxed Int32, and any other
				// numeric type throws.
				return (Int32)_excelObject.GetType().InvokeMember("Count",System.Reflection.BindingFlags.GetProperty,null,_excelObject,null);
			}
		}

		/// <summary>
		/// Collections indexes are 1-based in COM
		/// Returns a specific element of a collection. ( see MSDN for details )
		/// </summary>
		/// <param name="index">0-based index</param>
		/// <returns>Object at given index</returns>
		public WorkBook Item(int index)	
		{ 
			Object [] paramArray = new Object[1];
			// Shifts from the caller's 0-based index, so 0 fetches Item(1) and Count - 1 fetches
			// the last workbook.
			paramArray[0] = index + 1;
			object workBookObj = _excelObject.GetType().InvokeMember("Item",System.Reflection.BindingFlags.GetProperty,null,_excelObject,paramArray);
			return new WorkBook(workBookObj);			
		}

		/// <summary>
		/// Collections indexes are 1-based in COM
		/// Enables dot notation for enumeration. ( see MSDN for details )
		/// </summary>
		/// <param name="name">Name of the element to get</param>
		/// <returns>Excel object with the name</returns>
		public WorkBook Item(String name)
		{
			Object [] paramArray = new Object[1];
			// Looks the workbook up by its name rather than by position.
			paramArray[0] = name;
			object workBookObj = _excelObject.GetType().InvokeMember("Item",System.Reflection.BindingFlags.GetProperty,null,_excelObject,paramArray);
			return new WorkBook(workBookObj);			
		}

		/// <summary>
		/// Creates a new workbook.(Returns a WorkBook object.)
		/// </summary>
		public WorkBook Add()
		{
			object workBookObj = _excelObject.GetType().InvokeMember("Add",System.Reflection.BindingFlags.InvokeMethod,null,_excelObject,null);
			return new WorkBook(workBookObj);	
		}


		/// <summary>
		/// Creates a new workbook based on the given file.
		/// </summary>
		/// <param name="fullPath">Required String</param>
		public WorkBook Add(String fullPath)
		{
			Object [] paramArray = new Object[1];
			paramArray[0] = fullPath;
			// fullPath is passed as Add's only argument, so the new workbook is based on that
			// file.
			object workBookObj = _excelObject.GetType().InvokeMember("Add",System.Reflection.BindingFlags.InvokeMethod,null,_excelObject,paramArray);
			return new WorkBook(workBookObj);	
		}

		/// <summary>
		/// Opens a workbook.
		/// </summary>
		/// <param name="fillPath">Path of the workbook</param>
		/// <returns>The opened workbook</returns>
		public WorkBook Open(string fillPath)
		{
			return Open(fillPath,null);
		}

		/// <summary>
		/// Opens a workbook, optionally with a password.
		/// </summary>
		/// <param name="fillPath">Path of the workbook</param>
		/// <param name="readPassword">Password, or null for none</param>
		/// <returns>The opened workbook</returns>
		public WorkBook Open(string fillPath,string readPassword)
		{
			Object [] paramArray = null;
			// Without a password only the path is passed, and every other Open argument keeps its
			// default.
			if ( readPassword  == null )
			{
				paramArray = new Object[1];
				paramArray[0] = fillPath;
			} 
			else
			{
				// The password must sit in the fifth position, and slots 1 to 3 are left null.
				paramArray = new Object[5];
				paramArray[0] = fillPath;
				paramArray[4] = readPassword; /* <- If the workbook is read-only, this argument can be a string password */
			}
			object workBookObj = _excelObject.GetType().InvokeMember("Open",System.Reflection.BindingFlags.InvokeMethod,null,_excelObject,paramArray);
			// Each returned WorkBook is the caller's to dispose.
			return new WorkBook(workBookObj);

		}
	}
}
