namespace Belsara.ExcelLateBinding
{
	using System;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Represents the characters of an object that contains text.
    /// </summary>
    public class Characters : IDisposable
	{
        /// <summary>
        /// Executing Excel object
        /// </summary>
        protected object _excelObject;
        protected bool _disposed = false;

        /// <summary>
        /// Public constructor
        /// </summary>
        /// <param name="charactersObj">Excel characters instance</param>
        public Characters(object charactersObj)
        {
            _excelObject = charactersObj;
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
        /// get/set text value
        /// </summary>
        public string Text
		{
			get
			{
				Object textObj =_excelObject.GetType().InvokeMember("Text",System.Reflection.BindingFlags.GetProperty,null,_excelObject,null);
				// A null result is returned as null, and any non-string result makes the cast
				// throw.
				return (string)textObj;
			}
			set
			{
				Object [] paramArray = new Object[1];
				// value is passed unchanged, null included.
				paramArray[0] = value;
				_excelObject.GetType().InvokeMember("Text",System.Reflection.BindingFlags.SetProperty,null,_excelObject,paramArray);
			}
		}
	}
}
