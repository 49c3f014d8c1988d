using System;

namespace Belsara.ExcelLateBinding
{
	/// <summary>
	/// Summary description for Font.
	/// </summary>
	public class Font : IDisposable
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
		/// <param name="rangeObj">Objeto Excel asociado a la instancia de clase que se está creando</param>
        public Font(
			object rangeObj)
		{
            // Wraps a Font object despite the parameter name. Dispose releases it and leaves the
            // Range that produced it unaffected.
            _excelObject = rangeObj;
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
			// Releases only on the first Dispose; afterwards members throw NullReferenceException.
			if (! _disposed && disposing && _excelObject != null)
				ComObject.Release(_excelObject);

			if (! _disposed)
				_excelObject = null;

			_disposed = true;
		}

		#endregion	

        #region Propiedades
		/// <summary>
		/// Objeto Excel asociado a la instancia de clase actual
		/// </summary>
		public object ExcelObject
		{
			get {return _excelObject;}
		}
		#endregion

        #region Formato (Propiedades)

        /// <summary>
		/// Obtiene o establece el tipo de letra utilizado en el objeto Range
		/// </summary>
		public string Name
		{
			get 
            {
                object ret = _excelObject.GetType().InvokeMember("Name",
					System.Reflection.BindingFlags.GetProperty,
					null,
					_excelObject,
					null);

                // Convert.ToString turns a null result into an empty string instead of throwing.
                return System.Convert.ToString(ret);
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
		/// Obtiene o establece el tamaño en puntos del texto
		/// </summary>
		public Double Size
		{
			get 
            {
                // Stays 0 when the text of Excel's value does not parse as a number, so a result
                // of 0 can also mean the value was not numeric.
                double ret = 0;
				
                object val =
				_excelObject.GetType().InvokeMember("Size",
					System.Reflection.BindingFlags.GetProperty,
					null,
					_excelObject,
					null);

                // ToString and TryParse both use the current culture, so a size such as 10.5
                // round-trips. A null value throws NullReferenceException before any parsing
                // happens.
                double.TryParse(val.ToString(), out ret);

                return ret;
            }
			set 
            {
                object[] parameters = new object[1];
                parameters[0] = value;
                _excelObject.GetType().InvokeMember("Size",
                    System.Reflection.BindingFlags.SetProperty,
					null,
					_excelObject,
                    parameters);
            }
		}

        /// <summary>
		/// Obtiene o establece un número que representa un color
		/// </summary>
		public object Color
		{
			get 
            {
                // Returned untyped; the caller interprets whatever numeric type Excel returns.
                return _excelObject.GetType().InvokeMember("Color",
					System.Reflection.BindingFlags.GetProperty,
					null,
					_excelObject,
					null);
            }
			set 
            {
                object[] parameters = new object[1];
                parameters[0] = value;
                _excelObject.GetType().InvokeMember("Color",
                    System.Reflection.BindingFlags.SetProperty,
					null,
					_excelObject,
                    parameters);
            }
		}

        #endregion
    }
}
