/*
 * Wraps a late-bound window object, exposing only its view mode by name through reflection, and
 * releases the COM reference on Dispose.
 */
using System;
using System.Runtime.InteropServices;
using System.Reflection;

namespace Belsara.ExcelLateBinding
{
    /// <summary>
    /// Windowオブジェクトを表す
    /// </summary>
    public class Window:IDisposable
    {
        protected bool _disposed = false;
        protected object _excelObject;

        public Window(object windowObj)
        {
            _excelObject = windowObj;
        }

        public void Dispose()
        {
            Dispose(true);
            GC.SuppressFinalize(this);
        }

        protected virtual void Dispose(bool disposing)
        {
            if (_disposed == false)
            {
                if (disposing == true && _excelObject != null)
                {
                    ComObject.Release(_excelObject);
                }

                _excelObject = null;
                _disposed = true;
            }
        }

        /// <summary>
        /// ウィンドウの現在の表示状態に関する情報を返す
        /// </summary>
        public XlWindowView View
        {
            get
            {
                // The boxed result is cast straight to the enum. Unboxing to an enum succeeds only
                // when the boxed value's type matches the enum's underlying type.
                return (XlWindowView)_excelObject.GetType().InvokeMember("View", BindingFlags.GetProperty, null, _excelObject, null);
            }
            set
            {
                // The setter sends a plain int rather than the enum, so the COM call receives a
                // number.
                object[] args = { Convert.ToInt32(value) };
                _excelObject.GetType().InvokeMember("View", BindingFlags.SetProperty, null, _excelObject, args);
            }
        }
    }
}
