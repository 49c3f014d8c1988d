using System;

namespace Belsara.ExcelLateBinding
{
    /// <summary>
    /// Summary description for ChartObjects.
    /// </summary>
    public class ChartObjects : IDisposable
    {
        /// <summary>
        /// Indica si se han destruido ya los recursos utilizados por el objeto
        /// </summary>
        protected bool _disposed;

        /// <summary>
        /// Objeto Excel
        /// </summary>
        protected object _excelObject;

        /// <summary>
        /// Constructor
        /// </summary>
        /// <param name="chartObjectsObj">Objeto Excel asociado a la instancia de clase que se está creando</param>
        public ChartObjects(
            object chartObjectsObj)
        {
            // Takes over the Excel object; Dispose releases it, so the caller must not release it
            // as well.
            _excelObject = chartObjectsObj;
        }

        #region IDisposable Members

        /// <summary>
        /// Destruye los recursos alocados por el objeto
        /// </summary>
        public void Dispose()
        {
            Dispose(true);
            System.GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Destruye los recursos alocados por el objeto
        /// </summary>
        /// <param name="disposing">Indica si invocar el método Dispose de cada membro</param>
        protected virtual void Dispose(
          bool disposing)
        {
            // Releases the COM reference only on the first explicit Dispose, and later calls
            // change nothing. After this the field is null, so every member throws
            // NullReferenceException.
            if (!_disposed && disposing && _excelObject != null)
                ComObject.Release(_excelObject);

            if (!_disposed)
                _excelObject = null;

            _disposed = true;
        }

        #endregion

        #region Properties
        /// <summary>
        /// Cantidad de objetos de gráfico que contiene esta colección objetos ChartObject
        /// </summary>
        public int Count
        {
            get
            {
                return (int)_excelObject.GetType().InvokeMember("Count",
                    System.Reflection.BindingFlags.GetProperty,
                    null,
                    _excelObject,
                    null);
            }
        }
        #endregion

        #region Methods
        /// <summary>
        /// Indexador para el objeto ChartObjects
        /// </summary>
        /// <param name="index">Índice para el objeto (iniciar en 0)</param>
        /// <returns>Objeto Chart contenido en el ChartObject</returns>
        public Chart Item(
            int index)
        {
            object[] parameters = new object[1];
			// Callers count from 0 but Excel's collection counts from 1, so index 0 asks Excel for
			// Item(1).
			parameters[0] = index + 1;
			
            object chartObj = _excelObject.GetType().InvokeMember("Item",
                System.Reflection.BindingFlags.InvokeMethod,
                null,
                _excelObject,
                parameters);

            object chart2 = chartObj.GetType().InvokeMember("Chart", 
                System.Reflection.BindingFlags.GetProperty,
                null,
                chartObj,
                null);			
            // The intermediate chart object is released here because only its Chart is kept. The
            // returned wrapper owns chart2, and the caller must dispose it.
            ComObject.Release(chartObj);
            return new Chart(chart2);
        }
        #endregion
    }
}
