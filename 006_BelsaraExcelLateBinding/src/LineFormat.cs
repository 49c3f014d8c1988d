namespace Belsara.ExcelLateBinding
{
	using System;
    using System.Runtime.InteropServices;
	/// <summary>
    /// Summary description for LineFormat.
	/// </summary>
    public class LineFormat : IDisposable
	{
        /// <summary>
        /// Executing Excel object
        /// </summary>
        protected object _excelObject;
        protected bool _disposed = false;

        /// <summary>
        /// Public constructor
        /// </summary>
        /// <param name="rangeObj">Excel line format instance</param>
        public LineFormat(object rangeObj)
        {
            // Dispose releases this reference through Marshal.ReleaseComObject.
            _excelObject = rangeObj;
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

        public object ExcelObject
		{
			get
			{
				return _excelObject;
			}
		}

        /// <summary>
		/// Gets or sets whether the line is visible
		/// </summary>
		public XlTriState Visible
		{
			get
			{
				object valueObj =_excelObject.GetType().InvokeMember("Visible",System.Reflection.BindingFlags.GetProperty,null,_excelObject,null);
				// Convert.ToInt32 accepts any boxed numeric type before the cast to XlTriState,
				// whereas a direct unboxing cast would throw unless the value were exactly Int32.
				return (XlTriState)Convert.ToInt32(valueObj); 
			}
			set 
			{
				Object [] paramArray = new Object[1];
				// The enum value is passed boxed as it is.
				paramArray[0] = value;
				_excelObject.GetType().InvokeMember("Visible",System.Reflection.BindingFlags.SetProperty,null,_excelObject,paramArray);
			}
		}
	}
}
