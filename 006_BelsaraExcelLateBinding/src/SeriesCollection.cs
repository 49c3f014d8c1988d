using System;

namespace Belsara.ExcelLateBinding
{
	/// <summary>
	/// Summary description for SeriesCollection.
	/// </summary>
	public class SeriesCollection : IDisposable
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
		/// <param name="seriesCollectionObj">Objeto Excel asociado a la instancia de clase que se está creando</param>
        public SeriesCollection(
			object seriesCollectionObj)
		{
            // Takes over the Excel object; Dispose releases it. Series obtained from it are
            // disposed separately.
            _excelObject = seriesCollectionObj;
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
			if (!_disposed && disposing && _excelObject != null)
				ComObject.Release(_excelObject);

			if (!_disposed)
				_excelObject = null;

			_disposed = true;
		}

		#endregion
		#region Propiedades

		/// <summary>
		/// Obtiene la cantidad de series existente en el objeto SeriesCollection
		/// </summary>
		public int Count
		{
			get
			{
				// Unboxes directly, so Excel must return an Int32.
				return (int) _excelObject.GetType().InvokeMember("Count", 
					System.Reflection.BindingFlags.GetProperty,
					null,
					_excelObject,
					null);
			}
		}
		#endregion
		#region Métodos
		/// <summary>
		/// Devuelve el objeto Series en el índice indicado
		/// </summary>
		/// <param name="index">Índice del objeto</param>
		/// <returns>Objeto Series</returns>
		public Series Item(
			int index)
		{	
			object[] parameters = new object[1];
			// The index is passed unchanged, unlike in ChartObjects.Item and Shapes.Item. Callers
			// therefore use Excel's numbering starting at 1, and index 0 is not the first series.
			parameters[0] = index;
			object seriesObj = _excelObject.GetType().InvokeMember("Item", 
				System.Reflection.BindingFlags.InvokeMethod,
				null,
				_excelObject,
				parameters);
            return new Series(seriesObj);
		}

		/// <summary>
		/// Agrega un nuevo objeto Series a la colección SeriesCollection
		/// </summary>
		/// <returns>Nuevo objeto Series</returns>
		public Series NewSeries()
		{	
			// Adds a series to the chart at once. The caller disposes the returned wrapper.
			object seriesObj = _excelObject.GetType().InvokeMember("NewSeries", 
				System.Reflection.BindingFlags.InvokeMethod,
				null,
				_excelObject,
				null);
			return new Series(seriesObj);
		}
		#endregion
	}
}
