/*
 * Wraps a late-bound workbook: it reads the workbook's sheets, name and saved flag, saves or
 * exports it, and closes it. Disposing closes the workbook rather than only releasing the
 * reference. Close asks Excel to close the book, ignores any error from that, releases the COM
 * reference and then marks the wrapper disposed.
 */
using System;
using System.Runtime.InteropServices;
using System.Reflection;

namespace Belsara.ExcelLateBinding
{
    /// <summary>
    /// work bookを表す
    /// </summary>
    public class WorkBook : IDisposable
    {
        protected bool _disposed = false;
        protected object _excelObject;

        public WorkBook(object workBookObj)
        {
            _excelObject = workBookObj;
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
                    // Close ends the workbook and then calls Dispose() again. That re-entry sees
                    // _excelObject as null, skips this branch and only sets _disposed.
                    Close();
                }

                _excelObject = null;
                _disposed = true;
            }
        }

        public WorkSheets WorkSheets()
        {
            var obj = _excelObject.GetType().InvokeMember("WorkSheets", BindingFlags.GetProperty, null, _excelObject, null);
            return new WorkSheets(obj);
        }


        public string Name
        {
            get
            {
                return (string)_excelObject.GetType().InvokeMember("Name", BindingFlags.GetProperty, null, _excelObject, null);
            }
        }

        public bool Saved
        {
            get
            {
                var res = _excelObject.GetType().InvokeMember("Saved", BindingFlags.GetProperty, null, _excelObject, null);
                // Convert.ToBoolean accepts a boolean or numeric boxed value, so the result does
                // not depend on the exact type COM returns.
                return Convert.ToBoolean(res);
            }
            set
            {
                object[] args = { value };
                _excelObject.GetType().InvokeMember("Saved", BindingFlags.SetProperty, null, _excelObject, args);
            }
        }

        /// <summary>
        /// ブックを保存する
        /// </summary>
        public void Save()
        {
            _excelObject.GetType().InvokeMember("Save", BindingFlags.InvokeMethod, null, _excelObject, null);
        }

        /// <summary>
        /// ブックを別ファイルに保存する
        /// </summary>
        /// <param name="filePath"></param>
        public void SaveAs(string filePath)
        {
            object[] args = { filePath };
            // Only the path is passed, so every other SaveAs option takes Excel's default.
            _excelObject.GetType().InvokeMember("SaveAs", BindingFlags.InvokeMethod, null, _excelObject, args);
        }
        

        /// <summary>
        /// 対象の workbook を閉じる
        /// </summary>
        public void Close()
        {
            if (_excelObject != null)
            {
                try
                {
                    // Called with no arguments, so Excel's own defaults apply to the close. An
                    // exception here is ignored so that the release below still runs.
                    _excelObject.GetType().InvokeMember("Close", BindingFlags.InvokeMethod, null, _excelObject, null);
                }
                catch
                {
                }

                ComObject.Release(this._excelObject);
                this._excelObject = null;

                Dispose();
            }
        }
        public void ExportAsFixedFormat(XlFixedFormatType type, string fileName, XlFixedFormatQuality quality, Boolean includeDocProperties, Boolean openAfterPublish)
        {
            // The three Missing.Value entries fill the optional fifth to seventh positions, so
            // openAfterPublish lands as the eighth argument.
            object[] args = { type, fileName, quality, includeDocProperties, System.Reflection.Missing.Value, System.Reflection.Missing.Value, System.Reflection.Missing.Value, openAfterPublish };
            // Any failure is passed on to the caller, so a failed export does not return normally.
            _excelObject.GetType().InvokeMember("ExportAsFixedFormat", BindingFlags.InvokeMethod, null, _excelObject, args);
        }
    }
}
