/*
 * Wraps a late-bound Excel border COM object and reads and writes its Weight, LineStyle and Color
 * through reflection's InvokeMember instead of compiled interop types. Each property access looks
 * up the member by name on the wrapped object's runtime type at call time. The wrapper owns the
 * object: Dispose releases it through ComObject.Release once, then nulls the field, so property
 * access after disposal fails.
 */
namespace Belsara.ExcelLateBinding
{
    using System;
    using System.Reflection;
    using System.Runtime.InteropServices;

    public class Border : IDisposable
    {
        protected bool _disposed;
        /// <summary>
        /// Held as a plain object so every member is reached by name; set to null on disposal.
        /// </summary>
        protected object _excelObject;

        // Constructor sets Excel object
        public Border(object borderObj)
        {
            _excelObject = borderObj;
        }

        // Standard Dispose pattern
        public void Dispose()
        {
            this.Dispose(true);
            GC.SuppressFinalize(this);
        }
        protected virtual void Dispose(bool disposing)
        {
            if (!_disposed)
            {
                // Release runs only when disposing is true; a subclass calling Dispose(false) just
                // clears the field and marks the wrapper disposed.
                if (disposing && _excelObject != null)
                {
                    // Release object
                    ComObject.Release(_excelObject);
                }
                _excelObject = null;
                _disposed = true;
            }
        }

        public XlBorderWeight Weight
        {
            get
            {
                object Result = _excelObject.GetType().InvokeMember("Weight", BindingFlags.GetProperty, null, _excelObject, null);
                // Unboxes the returned value straight to the enum, so the COM value's underlying
                // type must match the enum's.
                return (XlBorderWeight)Result;
            }
            set
            {
                // The new value goes in as the single element of the argument array.
                object[] parameters = new object[] { value };
                _excelObject.GetType().InvokeMember("Weight", BindingFlags.SetProperty, null, _excelObject, parameters);
            }
        }

        public XlLineStyle LineStyle
        {
            get
            {
                object Result = _excelObject.GetType().InvokeMember("LineStyle", BindingFlags.GetProperty, null, _excelObject, null);
                return (XlLineStyle)Result;
            }
            set
            {
                object[] parameters = new object[] { value };
                _excelObject.GetType().InvokeMember("LineStyle", BindingFlags.SetProperty, null, _excelObject, parameters);
            }
        }

        public object Color
        {
            get
            {
                // Returned untyped, so callers get whatever the COM property yields.
                object Result = _excelObject.GetType().InvokeMember("Color", BindingFlags.GetProperty, null, _excelObject, null);
                return Result;
            }
            set
            {
                object[] parameters = new object[] { value };
                _excelObject.GetType().InvokeMember("Color", BindingFlags.SetProperty, null, _excelObject, parameters);
            }
        }
    }
}
