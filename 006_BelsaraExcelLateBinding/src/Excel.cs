/*
 * Starts a new Excel application through late binding and forwards each property and method to it
 * by name with reflection. DisplayAlerts, UserControl and Visible keep a local copy that their
 * getters return, while the other properties read Excel each time. ActiveWindow and WorkBooks
 * return new wrappers around the child objects. Dispose and Quit end in the same place: Excel is
 * asked to quit, any error from that is ignored, the COM reference is released and the wrapper is
 * marked disposed. The ComObject helper releases a reference only for COM objects and is used by
 * the wrappers here.
 */
using System;
using System.Runtime.InteropServices;
using System.Reflection;

namespace Belsara.ExcelLateBinding
{
    // Excel振る舞い
    public class Excel : IDisposable
    {
        protected bool _disposed = false;
        protected object _excelObject;

        /// <summary>
        /// The getter returns this field, not Excel's value. It starts true and afterwards shows
        /// only what was last set through this wrapper. UserControl and Visible work the same way
        /// but start false.
        /// </summary>
        protected bool _displayAlerts = true;
        public bool DisplayAlerts
        {
            get { return _displayAlerts; }
            set
            {
                _displayAlerts = value;

                object[] args = { value };
                _excelObject.GetType().InvokeMember("DisplayAlerts", BindingFlags.SetProperty, null, _excelObject, args);
            }
        }

        protected bool _userControl;
        public bool UserControl
        {
            get { return _userControl; }
            set {
                _userControl = value;

                object[] args = { value };
                _excelObject.GetType().InvokeMember("UserControl", BindingFlags.SetProperty, null, _excelObject, args);
            }
        }

        protected bool _visible;
        public bool Visible
        {
            get { return _visible; }
            set
            {
                _visible = value;

                object[] args = { value };
                _excelObject.GetType().InvokeMember("Visible", BindingFlags.SetProperty, null, _excelObject, args);
            }
        }

        public bool ScreenUpdating
        {
            get { return (bool)_excelObject.GetType().InvokeMember("ScreenUpdating", BindingFlags.GetProperty, null, _excelObject, null); }
            set
            {
                object[] args = { value };
                _excelObject.GetType().InvokeMember("ScreenUpdating", BindingFlags.SetProperty, null, _excelObject, args);
            }
        }

        public bool CutCopyMode
        {
            get { return (bool)_excelObject.GetType().InvokeMember("CutCopyMode", BindingFlags.GetProperty, null, _excelObject, null); }
            set
            {
                object[] args = { value };
                _excelObject.GetType().InvokeMember("CutCopyMode", BindingFlags.SetProperty, null, _excelObject, args);
            }
        }

        public Window ActiveWindow()
        {
            var obj = _excelObject.GetType().InvokeMember("ActiveWindow", BindingFlags.GetProperty, null, _excelObject, null);
            return new Window(obj);
        }

        public WorkBooks WorkBooks()
        {
            var obj = _excelObject.GetType().InvokeMember("Workbooks", BindingFlags.GetProperty, null, _excelObject, null);
            return new WorkBooks(obj);
        }

        public string ActivePrinter
        {
            get { return (string)_excelObject.GetType().InvokeMember("ActivePrinter", BindingFlags.GetProperty, null, _excelObject, null); }
            set { }
        }

        public object ExecuteExcel4Macro(string text)
        {
            object[] args = { text };
            return _excelObject.GetType().InvokeMember("ExecuteExcel4Macro", BindingFlags.InvokeMethod, null, _excelObject, args);
        }

        public string Version
        {
            get
            {
                return (string)_excelObject.GetType().InvokeMember("Version", BindingFlags.GetProperty, null, _excelObject, null);
            }
        }


        public bool PrintCommunication
        {
            get
            {
                var res = _excelObject.GetType().InvokeMember("PrintCommunication", BindingFlags.GetProperty, null, _excelObject, null);
                return Convert.ToBoolean(res);
            }
            set
            {
                object[] args = { value };
                _excelObject.GetType().InvokeMember("PrintCommunication", BindingFlags.SetProperty, null, _excelObject, args);
            }
        }

        public IntPtr Hwnd
        {
            // The handle arrives as a boxed int. It must unbox as exactly int before being widened
            // into an IntPtr.
            get { return new IntPtr( (int)_excelObject.GetType().InvokeMember("Hwnd", BindingFlags.GetProperty, null, _excelObject, null)); }
        }

        public Excel()
        {
            // CreateObject starts a new instance from the ProgID. Any failure is replaced by an
            // exception saying Excel is not installed, and a null result gets a separate "could
            // not start Excel" exception.
            try { _excelObject = Microsoft.VisualBasic.Interaction.CreateObject("Excel.Application"); }
            catch (Exception) { throw new Exception("Excelがインストールされていません。"); }
            if (_excelObject == null)
            {
                throw new Exception("Excelを起動できませんでした。");
            }
        }

        public void Dispose()
        {
            this.Dispose(true);
            GC.SuppressFinalize(this);
        }


        protected virtual void Dispose(bool disposing)
        {
            if (this._disposed == false)
            {
                if (disposing == true && this._excelObject != null)
                {
                    // Quit does the real teardown and itself calls Dispose(). That inner call
                    // finds _excelObject already null, skips this branch and just marks the object
                    // disposed.
                    this.Quit();
                }

                this._excelObject = null;
                this._disposed = true;
            }
        }

        public void Quit()
        {
            if (this._excelObject != null)
            {
                try
                {
                    // Errors from the Quit call are swallowed so that the COM reference below is
                    // still released even when the call throws.
                    _excelObject.GetType().InvokeMember("Quit", BindingFlags.InvokeMethod, null, _excelObject, null);
                }
                catch
                {
                }

                ComObject.Release(this._excelObject);
                this._excelObject = null;

                // Marks the wrapper disposed, so a later Dispose does nothing. A second Quit also
                // returns at once because the reference is now null.
                Dispose();
            }
        }

    }

    // COM オブジェクトのときだけ参照を解放する (Excel の代わりがマネージドのときは何もしない)
    internal static class ComObject
    {
        /// <summary>
        /// Null is not checked here; every caller tests the reference for null before calling.
        /// </summary>
        internal static void Release(object o) { if (Marshal.IsComObject(o)) Marshal.ReleaseComObject(o); }
    }
}
