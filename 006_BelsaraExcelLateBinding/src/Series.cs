using System;

namespace Belsara.ExcelLateBinding
{
	/// <summary>
	/// Summary description for Series.
	/// </summary>
	public class Series : IDisposable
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
		/// <param name="seriesObj">Objeto Excel asociado a la instancia de clase que se está creando</param>
        public Series(
			object seriesObj)
		{
            // Takes over the Excel object; Dispose releases it, so the caller must not release it
            // too.
            _excelObject = seriesObj;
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
			// Releases only on the first Dispose; afterwards every member throws
			// NullReferenceException.
			if (! _disposed && disposing && _excelObject != null)
				ComObject.Release(_excelObject);

			if (! _disposed)
				_excelObject = null;

			_disposed = true;
		}

		#endregion	

		#region Properties

		/// <summary>
		/// Obtiene o establece los valores que se grafican en esta serie
		/// </summary>
		public Array Values
		{
			get
			{
				object values = _excelObject.GetType().InvokeMember("Values", 
  					System.Reflection.BindingFlags.GetProperty,
					null,
					_excelObject,
					null);
				// The cast throws InvalidCastException if Excel returns anything other than an
				// array.
				return (Array) values;
			}
			set
			{
				object[] parameters = new object[1];
				parameters[0] = value;
				_excelObject.GetType().InvokeMember("Values", 
  					System.Reflection.BindingFlags.SetProperty,
					null,
					_excelObject,
					parameters);
			}
		}

		/// <summary>
		/// Obtiene o establece los valores que se graficarán en el eje x
		/// </summary>
		public Array XValues
		{
			get
			{
				object xvalues = _excelObject.GetType().InvokeMember("XValues", 
  					System.Reflection.BindingFlags.GetProperty,
					null,
					_excelObject,
					null);
				return (Array) xvalues;
			}
			set
			{
				object[] parameters = new object[1];
				parameters[0] = value;
				_excelObject.GetType().InvokeMember("XValues", 
					System.Reflection.BindingFlags.SetProperty,
					null,
					_excelObject,
					parameters);
			}
		}

		/// <summary>
		/// Obtiene o establece el nombre de esta serie
		/// </summary>
		public string Name
		{
			get
			{
				object name = _excelObject.GetType().InvokeMember("Name", 
					System.Reflection.BindingFlags.GetProperty,
					null,
					_excelObject,
					null);
				// ToString throws NullReferenceException if Excel returns null, unlike the
				// Convert.ToString used in Font and Range.
				return name.ToString();
			}
			set
			{
				object[] parameters = new object[1];
				parameters[0] = value;
				_excelObject.GetType().InvokeMember("Name", 
					System.Reflection.BindingFlags.SetProperty,
					null,
					_excelObject,
					parameters);
			}
		}

		/// <summary>
		/// Obtiene o establece el orden de graficación de la serie
		/// </summary>
		public int PlotOrder
		{
			get
			{
				object plotOrder = _excelObject.GetType().InvokeMember("PlotOrder", 
					System.Reflection.BindingFlags.GetProperty,
					null,
					_excelObject,
					null);
				// Unboxes directly, so Excel must return an Int32.
				return (int) plotOrder;
			}
			set
			{
				object[] parameters = new object[1];
				parameters[0] = value;
				_excelObject.GetType().InvokeMember("PlotOrder", 
					System.Reflection.BindingFlags.SetProperty,
					null,
					_excelObject,
					parameters);
			}
		}
		#endregion
		#region Methods
		/// <summary>
		/// Borra la serie actual
		/// </summary>
		public void Delete()
		{
			// Removes the series from the chart. This wrapper still holds its reference and must
			// still be disposed.
			_excelObject.GetType().InvokeMember("Delete", 
				System.Reflection.BindingFlags.InvokeMethod,
				null,
				_excelObject,
				null);
		}
		#endregion
	}
}
