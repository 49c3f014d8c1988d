using System;

namespace Belsara.ExcelLateBinding
{
	#region enumeraciones
	/// <summary>
	/// Bordes aplicables a rangos
	/// </summary>
	public enum XlBordersIndex
	{
		/// <summary>
		/// The indexer passes these values to Excel unchanged, so each one must stay equal to
		/// Excel's own constant for that edge.
		/// </summary>
		xlDiagonalDown = 5,
		xlDiagonalUp = 6,
		xlEdgeBottom = 9,
		xlEdgeLeft = 7,
		xlEdgeRight = 10,
		xlEdgeTop = 8,
		xlInsideHorizontal = 12,
		xlInsideVertical = 11
	}
	#endregion

	/// <summary>
	/// Represents Borders of a range
	/// </summary>
	public class Borders : IDisposable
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
		/// <param name="BorderCollectionObj">Objeto Excel asociado a la instancia de clase que se está creando</param>
        public Borders(
			object BorderCollectionObj)
		{
            _excelObject = BorderCollectionObj;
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
			// Releases only the collection, and only on the first Dispose. Border objects taken
			// from the indexer are separate wrappers and need their own Dispose.
			if (! _disposed && disposing && _excelObject != null)
				ComObject.Release(_excelObject);

			if (! _disposed)
				_excelObject = null;

			_disposed = true;
		}

		#endregion

        #region Propiedades
		/// <summary>
		/// Cantidad de objetos Border que contiene esta colección
		/// </summary>
		public int Count
        {
			get
			{
				// The direct cast unboxes, so Excel must return an Int32.
				return (int)_excelObject.GetType().InvokeMember("Count", 
					System.Reflection.BindingFlags.GetProperty,
					null,
					_excelObject,
					null);
			}
		}
        #endregion

        #region Indexadores
        /// <summary>
        /// Indexador para el objeto Borders
        /// </summary>
        /// <param name="index">Índice para un Border en la Colección Borders</param>
        /// <returns>Objeto Border</returns>
        public Border this[XlBordersIndex index]
        {
            get
            {
                object[] parameters = new object[1];
                parameters[0] = (int)index ;
                // Item is read as an indexed property with the enum's numeric value. Each access
                // creates a new Border that the caller must dispose.
                object borderObj = _excelObject.GetType().InvokeMember("Item",
                    System.Reflection.BindingFlags.GetProperty,
                    null,
                    _excelObject,
                    parameters);
                return new Border(borderObj);
            }
        }
        #endregion
	}
}
