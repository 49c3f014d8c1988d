/*
 * Wraps a late-bound worksheet collection. It counts the sheets, fetches one by zero-based
 * position or by name, adds a sheet next to an existing one, and prints or previews the whole
 * collection. Every fetched or added sheet comes back in a new WorkSheet wrapper, and Dispose
 * releases only the collection's own COM reference.
 */
using System;
using System.Runtime.InteropServices;
using System.Reflection;

namespace Belsara.ExcelLateBinding
{
    /// <summary>
    /// ワークシートのシートを表す
    /// </summary>
    public class WorkSheets : IDisposable
    {
        protected bool _disposed = false;
        protected object _excelObject;

        public WorkSheets(object workSheetsObj)
        {
            _excelObject = workSheetsObj;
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
        /// Worksheetsのシート数を返す
        /// </summary>
        public int Count
        {
            get
            {
                // The count must unbox as exactly int.
                return (int)_excelObject.GetType().InvokeMember("Count", BindingFlags.GetProperty, null, _excelObject, null);
            }
        }

        public WorkSheet Item(int index)
        {
            // Callers count from zero while the collection counts from one, so index 0 requests
            // item 1 and index 2 requests item 3.
            object[] args = { index + 1 };
            var obj = _excelObject.GetType().InvokeMember("Item", BindingFlags.GetProperty, null, _excelObject, args);
            return new WorkSheet(obj);
        }

        public WorkSheet Item(string name)
        {
            object[] args = { name };
            var obj = _excelObject.GetType().InvokeMember("Item", BindingFlags.GetProperty, null, _excelObject, args);
            return new WorkSheet(obj);
        }

        /// <summary>
        /// ワークシートにオブジェクトを追加する
        /// </summary>
        public WorkSheet Add(WorkSheet workSheet, SheetPosition position)
        {
            object wsObj = null; 

            // The reference sheet goes in the first argument slot for Before and in the second for
            // After, with Type.Missing filling the other slot.
            if (position == SheetPosition.Before)
            {
                object[] args = { workSheet.WorkSheetObj, Type.Missing };
                wsObj = _excelObject.GetType().InvokeMember("Add", BindingFlags.InvokeMethod, null, _excelObject, args);
            }
            else if (position == SheetPosition.After)
            {
                object[] args = { Type.Missing, workSheet.WorkSheetObj };
                wsObj = _excelObject.GetType().InvokeMember("Add", BindingFlags.InvokeMethod, null, _excelObject, args);
            }

            // If position matches neither branch, no sheet is added and the returned wrapper holds
            // null.
            return new WorkSheet(wsObj);
        }

        /// <summary>
        /// 印刷メソッド
        /// </summary>
        public void PrintOut()
        {
            // No arguments are given, so Excel prints with all of its defaults.
            _excelObject.GetType().InvokeMember("PrintOut", BindingFlags.InvokeMethod, null, _excelObject, null);
        }

        /// <summary>
        /// 印刷プレビュー
        /// </summary>
        /// <param name="enableChanges"></param>
        public void PrintPreview(bool enableChanges)
        {
            object[] args = { enableChanges };
            _excelObject.GetType().InvokeMember("PrintPreview", BindingFlags.InvokeMethod, null, _excelObject, args);
        }
    }
}
