/*
 * Wraps a late-bound chart object. Each accessor reads a property by name through reflection and
 * hands the result to a new wrapper. Dispose drops this wrapper's COM reference once.
 */
using System;
using System.Runtime.InteropServices;
using System.Reflection;
namespace Belsara.ExcelLateBinding
{
    /// <summary>
    /// Chartオブジェクトを表す
    /// </summary>
    public class Chart : IDisposable
    {
        protected bool _disposed = false;
        /// <summary>
        /// Held until Dispose and set to null afterwards, so an accessor called after disposal
        /// fails with a NullReferenceException.
        /// </summary>
        protected object _excelObject;

        public Chart(object chartObj)
        {
            _excelObject = chartObj;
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

        public SeriesCollection SeriesCollection()
        {
            // Fetches afresh on each call and returns a separate wrapper; nothing is cached here.
            var obj = _excelObject.GetType().InvokeMember("SeriesCollection", BindingFlags.GetProperty, null, _excelObject, null);
            return new SeriesCollection(obj);
        }

        public ChartTitle ChartTitle()
        {
            var obj = _excelObject.GetType().InvokeMember("ChartTitle", BindingFlags.GetProperty, null, _excelObject, null);
            return new ChartTitle(obj);
        }
    }
}
