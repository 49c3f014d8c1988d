using System;

namespace Belsara.ExcelLateBinding
{
    /// <summary>
    /// Summary description for Interior.
    /// </summary>
    public class Interior : IDisposable
    {
        #region Constructor
        /// <summary>
        /// Constructor
        /// </summary>
        /// <param name="rangeObj">Objeto Excel asociado a la instancia de clase que se está creando</param>
        public Interior(
            object rangeObj)
        {
            // Wraps the Interior object despite the parameter name. Dispose releases it
            // independently of the Range that produced it.
            _excelObject = rangeObj;
        }

        #endregion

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
            if (!_disposed && disposing && _excelObject != null)
                ComObject.Release(_excelObject);

            if (!_disposed)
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
            // The raw object stays owned by this instance and is released on its Dispose.
            get { return _excelObject; }
        }

        #endregion

        /// <summary>
        /// Indica si se han destruido ya los recursos utilizados por el objeto
        /// </summary>
        protected bool _disposed;

        /// <summary>
        /// Objeto Excel
        /// </summary>
        protected object _excelObject;

        #region Relleno (Propiedades)

        /// <summary>
        /// Obtiene o establece el color de relleno del objeto Range
        /// </summary>
        public object Color
        {
            get
            {
                // Returned untyped; the caller converts whatever numeric type Excel uses for the
                // fill colour.
                return _excelObject.GetType().InvokeMember("Color",
                    System.Reflection.BindingFlags.GetProperty,
                    null,
                    _excelObject,
                    null);
            }
            set
            {
                object[] parameters = new object[1];
                // Passed to Excel as given, with no conversion, so the caller must supply a value
                // Excel accepts as a colour.
                parameters[0] = value;
                _excelObject.GetType().InvokeMember("Color",
                    System.Reflection.BindingFlags.SetProperty,
                    null,
                    _excelObject,
                    parameters);
            }
        }

        /// <summary>
        /// Obtiene o establece el patrón de relleno del objeto Range
        /// </summary>
        public XlMaskStyle Pattern
        {
            get
            {
                object ret =
                _excelObject.GetType().InvokeMember("Pattern",
                    System.Reflection.BindingFlags.GetProperty,
                    null,
                    _excelObject,
                    null);
                // Convert.ToInt32 accepts any numeric type Excel returns, and the cast does not
                // check that the number is a defined member of XlMaskStyle.
                return (XlMaskStyle)System.Convert.ToInt32(ret);
            }
            set
            {
                object[] parameters = new object[1];
                // The enum is marshalled as its underlying integer, so its values must match
                // Excel's pattern constants.
                parameters[0] = value;
                _excelObject.GetType().InvokeMember("Pattern",
                    System.Reflection.BindingFlags.SetProperty,
                    null,
                    _excelObject,
                    parameters);
            }
        }

        /// <summary>
        /// Obtiene o establece el color del patrón de relleno del objeto Range
        /// </summary>
        public object PatternColor
        {
            get
            {
                // Untyped like Color, with no conversion in either direction.
                return _excelObject.GetType().InvokeMember("PatternColor",
                    System.Reflection.BindingFlags.GetProperty,
                    null,
                    _excelObject,
                    null);
            }
            set
            {
                object[] parameters = new object[1];
                parameters[0] = value;
                _excelObject.GetType().InvokeMember("PatternColor",
                    System.Reflection.BindingFlags.SetProperty,
                    null,
                    _excelObject,
                    parameters);
            }
        }

        #endregion
    }
}
