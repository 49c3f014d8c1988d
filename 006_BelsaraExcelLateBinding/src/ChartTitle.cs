using System;

namespace Belsara.ExcelLateBinding
{
	/// <summary>
	/// Summary description for Title.
	/// </summary>
	public class ChartTitle : IDisposable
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
		/// <param name="chartTitleObj">Objeto Excel asociado a la instancia de clase que se está creando</param>
        public ChartTitle(
			object chartTitleObj)
		{
            // Takes over the Excel object; Dispose releases it, so it must not be released
            // elsewhere.
            _excelObject = chartTitleObj;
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
			// Only the first Dispose releases the object. After that the field is null and members
			// throw NullReferenceException.
			if (! _disposed && disposing && _excelObject != null)
				ComObject.Release(_excelObject);

			if (! _disposed)
				_excelObject = null;

			_disposed = true;
		}

		#endregion

		#region Methods

        /// <summary>
		/// Obtiene un objeto que representa una cadena de caracteres
		/// </summary>
		/// <returns>Objeto Characters</returns>
        public Characters Characters()
		{
			// No start or length is passed, so the Characters object covers the whole title. The
			// returned wrapper is disposed separately.
			object chars = _excelObject.GetType().InvokeMember("Characters", 
					System.Reflection.BindingFlags.GetProperty,
					null,
					_excelObject,
					null);
			return new Characters(chars);
		}
		#endregion
	}
}
