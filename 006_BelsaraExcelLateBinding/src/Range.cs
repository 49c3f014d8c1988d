using System;

namespace Belsara.ExcelLateBinding
{
    /// <summary>
    /// Summary description for Range.
    /// </summary>
    public class Range : IDisposable
    {
        #region Constructor

        /// <summary>
        /// Constructor
        /// </summary>
        /// <param name="rangeObj">Objeto Excel asociado a la instancia de clase que se está creando</param>
        public Range(
            object rangeObj)
        {
            // Takes over the Excel object; Dispose releases it. Ranges and other objects returned
            // by this class are separate wrappers, and each needs its own Dispose.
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
            // Releases only on the first Dispose. Afterwards the field is null, so every member
            // throws NullReferenceException.
            if (!_disposed && disposing && _excelObject != null)
                ComObject.Release(_excelObject);

            if (!_disposed)
                _excelObject = null;

            _disposed = true;
        }

        #endregion

        #region Campos y propiedades

        /// <summary>
        /// Indica si se han destruido ya los recursos utilizados por el objeto
        /// </summary>
        protected bool _disposed;

        /// <summary>
        /// Objeto Excel
        /// </summary>
        protected object _excelObject;

        #region Propiedades

        /// <summary>
        /// Objeto Excel asociado a la instancia de clase actual
        /// </summary>
        public object ExcelObject
        {
            // The raw object remains owned by this instance, for example when it is passed to Copy
            // on another range, so it must not be released separately.
            get { return _excelObject; }
        }

        #endregion

        #region Enunmeraciones

        /// <summary>
        /// The PageBreak setter sends these as plain integers, so each value must equal Excel's
        /// constant of the same name.
        /// </summary>
        public enum XlPageBreak
        {
            xlPageBreakAutomatic = -4105,
            xlPageBreakManual = -4135,
            xlPageBreakNone = -4142
        }

        #endregion

        /// <summary>
        /// Obtiene la cantidad de celdas que contiene este rango
        /// </summary>
        public int Count
        {
            get
            {
                // Unboxes directly, so Excel must return an Int32 for the cell count.
                return (int)_excelObject.GetType().InvokeMember("Count",
                    System.Reflection.BindingFlags.GetProperty,
                    null,
                    _excelObject,
                    null);
            }
        }

        /// <summary>
        /// Obtiene todas las celdas que componen este rango
        /// </summary>
        /// <returns>Colección de rangos</returns>
        public Range Cells()
        {
            // Without arguments Excel returns the same cells as a new range object, which gets its
            // own wrapper.
            object cellsRange = _excelObject.GetType().InvokeMember("Cells",
                System.Reflection.BindingFlags.GetProperty,
                null,
                _excelObject,
                null);
            return new Range(cellsRange);
        }

        /// <summary>
        /// Obtiene la celda en la fila y columna indicadas
        /// </summary>
        /// <param name="rowIndex">Índice (en Excel) de la fila buscada</param>
        /// <param name="columnIndex">Índice (en Excel) de la columna buscada</param>
        /// <returns>Colección de rangos</returns>
        public Range Cells(
            int rowIndex, int columnIndex)
        {
            // Both indexes are Excel's 1-based ones, relative to this range's top-left cell, so
            // (1, 1) is that cell itself.
            object[] parameters = new object[2];
            parameters[0] = rowIndex;
            parameters[1] = columnIndex;
            object cellsRange = _excelObject.GetType().InvokeMember("Cells",
                System.Reflection.BindingFlags.GetProperty,
                null,
                _excelObject,
                parameters);
            return new Range(cellsRange);
        }

        /// <summary>
        /// Obtiene todas las filas que componen este rango
        /// </summary>
        /// <returns>Colección de rangos</returns>
        public Range Rows()
        {
            // Returns the range viewed as rows, so Count on the result gives the number of rows,
            // not cells.
            object rowsRange = _excelObject.GetType().InvokeMember("Rows",
                System.Reflection.BindingFlags.GetProperty,
                null,
                _excelObject,
                null);
            return new Range(rowsRange);
        }

        /// <summary>
        /// Obtiene todas las filas en el índice indicado de este rango
        /// </summary>
        /// <param name="rowIndex">Índice (en Excel) de la fila buscada</param>
        /// <returns>Colección de rangos</returns>
        public Range Rows(
            int rowIndex)
        {
            // The index is 1-based and relative to this range's first row.
            object[] parameters = new object[1];
            parameters[0] = rowIndex;
            object rowsRange = _excelObject.GetType().InvokeMember("Rows",
                System.Reflection.BindingFlags.GetProperty,
                null,
                _excelObject,
                parameters);
            return new Range(rowsRange);
        }

        /// <summary>
        /// Obtiene todas las columnas que componen este rango
        /// </summary>
        /// <returns>Colección de rangos</returns>
        public Range Columns()
        {
            // Viewed as columns, so Count on the result gives the number of columns.
            object columnRange = _excelObject.GetType().InvokeMember("Columns",
                System.Reflection.BindingFlags.GetProperty,
                null,
                _excelObject,
                null);
            return new Range(columnRange);
        }

        /// <summary>
        /// Obtiene todas las columnas en el índice indicado de este rango
        /// </summary>
        /// <param name="columnIndex">Índice (en Excel) de la columna buscada</param>
        /// <returns>Colección de rangos</returns>
        public Range Columns(
            int columnIndex)
        {
            // The index is 1-based and relative to this range's first column.
            object[] parameters = new object[1];
            parameters[0] = columnIndex;
            object columnRange = _excelObject.GetType().InvokeMember("Columns",
                System.Reflection.BindingFlags.GetProperty,
                null,
                _excelObject,
                parameters);
            return new Range(columnRange);
        }

        /// <summary>
        /// Obtiene la fuente utilizada por el rango
        /// </summary>
        /// <returns>Objeto Font</returns>
        public Font Font()
        {
            // The returned Font is a separate wrapper; disposing it does not affect this range.
            object columnRange = _excelObject.GetType().InvokeMember("Font",
                System.Reflection.BindingFlags.GetProperty,
                null,
                _excelObject,
                null);
            return new Font(columnRange);
        }

        /// <summary>
        /// Índice (en Excel) de la fila de la primera celda
        /// </summary>
        public int Row
        {
            get
            {
                // Row and Column both unbox directly, so Excel must return Int32 values.
                return (int)_excelObject.GetType().InvokeMember("Row",
                    System.Reflection.BindingFlags.GetProperty,
                    null,
                    _excelObject,
                    null);
            }
        }

        /// <summary>
        /// Índice (en Excel) de la columna de la primera celda
        /// </summary>
        public int Column
        {
            get
            {
                return (int)_excelObject.GetType().InvokeMember("Column",
                    System.Reflection.BindingFlags.GetProperty,
                    null,
                    _excelObject,
                    null);
            }
        }

        /// <summary>
        /// Ancho en Puntos
        /// </summary>
        public float Width
        {
            get
            {
                // Convert.ToSingle accepts the double Excel returns. Shapes.AddPicture relies on
                // this width in points to place pictures.
                object width = _excelObject.GetType().InvokeMember("Width",
                    System.Reflection.BindingFlags.GetProperty,
                    null,
                    _excelObject,
                    null);
                return System.Convert.ToSingle(width);
            }
        }

        /// <summary>
        /// Alto en Puntos
        /// </summary>
        public float Height
        {
            get
            {
                // Height in points across all rows of the range. Shapes.AddPicture uses it for the
                // picture's top offset and size.
                object height = _excelObject.GetType().InvokeMember("Height",
                    System.Reflection.BindingFlags.GetProperty,
                    null,
                    _excelObject,
                    null);
                return System.Convert.ToSingle(height);
            }
        }

        #endregion

        #region Operaciones en rango

        /// <summary>
        /// Obtiene o establece el valor (para el primer caso) de la primer celda
        /// del Range
        /// </summary>
        public object Value
        {
            get
            {
                // For a single cell this is the cell's value. For several cells Excel returns a
                // two-dimensional array, and an empty cell reads as null.
                return _excelObject.GetType().InvokeMember("Value",
                    System.Reflection.BindingFlags.GetProperty,
                    null,
                    _excelObject,
                    null);
            }
            set
            {
                // The value is sent as is. Assigning a two-dimensional array of the range's size
                // fills all cells in one call.
                object[] parameters = new object[1];
                parameters[0] = value;
                _excelObject.GetType().InvokeMember("Value",
                    System.Reflection.BindingFlags.SetProperty,
                    null,
                    _excelObject,
                    parameters);
            }
        }

        /// <summary>
        /// Obtiene o establece si se debe reducir el tamaño de los caracteres hasta que el contenido de la celda quepa dentro del ancho de la columna. 
        /// </summary>
        public bool ShrinkToFit
        {
            get
            {
                object shrinkToFit = _excelObject.GetType().InvokeMember("ShrinkToFit",
                    System.Reflection.BindingFlags.GetProperty,
                    null,
                    _excelObject,
                    null);
                // Convert.ToBoolean turns a null result into false.
                return System.Convert.ToBoolean(shrinkToFit);
            }
            set
            {
                object[] parameters = new object[1];
                parameters[0] = value;
                _excelObject.GetType().InvokeMember("ShrinkToFit",
                    System.Reflection.BindingFlags.SetProperty,
                    null,
                    _excelObject,
                    parameters);
            }
        }

        /// <summary>
        /// Obtiene o establece la alineación horizontal del texto dentro de la celda.
        /// </summary>
        public XlHorizontalAlignment HorizontalAlignment
        {
            get
            {
                object horizontalAlignment = _excelObject.GetType().InvokeMember("HorizontalAlignment",
                    System.Reflection.BindingFlags.GetProperty,
                    null,
                    _excelObject,
                    null);
                // Convert.ToInt32 accepts any numeric type Excel returns, and the cast does not
                // check that the value is a defined member of the enum.
                return (XlHorizontalAlignment)System.Convert.ToInt32(horizontalAlignment);
            }
            set
            {
                object[] parameters = new object[1];
                // The enum is marshalled as its underlying integer, so its values must match
                // Excel's constants.
                parameters[0] = value;
                _excelObject.GetType().InvokeMember("HorizontalAlignment",
                    System.Reflection.BindingFlags.SetProperty,
                    null,
                    _excelObject,
                    parameters);
            }
        }

        /// <summary>
        /// Obtiene o establece la alineación vertical del texto dentro de la celda.
        /// </summary>
        public XlVerticalAlignment VerticalAlignment
        {
            get
            {
                object verticalAlignment = _excelObject.GetType().InvokeMember("VerticalAlignment",
                    System.Reflection.BindingFlags.GetProperty,
                    null,
                    _excelObject,
                    null);
                // Same conversion as HorizontalAlignment, so undefined numbers pass through the
                // cast unchecked.
                return (XlVerticalAlignment)System.Convert.ToInt32(verticalAlignment);
            }
            set
            {
                object[] parameters = new object[1];
                parameters[0] = value;
                _excelObject.GetType().InvokeMember("VerticalAlignment",
                    System.Reflection.BindingFlags.SetProperty,
                    null,
                    _excelObject,
                    parameters);
            }
        }

        /// <summary>
        /// Obtiene una colección Borders que representan los bordes del objeto Range especificado.
        /// </summary>
        /// <returns>Objeto Borders</returns>
        public Borders Borders()
        {
            // The Borders wrapper owns the returned collection and is disposed separately.
            object bordersObj = _excelObject.GetType().InvokeMember("Borders",
                System.Reflection.BindingFlags.GetProperty,
                null,
                _excelObject,
                null);

            return new Borders(bordersObj);
        }

        /// <summary>
        /// Obtiene o establece el nombre del Range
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
                // Convert.ToString gives an empty string for a null result.
                return System.Convert.ToString(name);
            }
            set
            {
                // Assigning a name defines a workbook name that refers to this range.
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
        /// Obtiene o establece si el texto dentro de la celda se ajusta a las líneas que son visibles o no tanto en el editor de celdas 
        /// como dentro de la celda, ensanchando esta última.
        /// </summary>
        public bool WrapText
        {
            get
            {
                object wrapText = _excelObject.GetType().InvokeMember("WrapText",
                    System.Reflection.BindingFlags.GetProperty,
                    null,
                    _excelObject,
                    null);
                return System.Convert.ToBoolean(wrapText);
            }
            set
            {
                object[] parameters = new object[1];
                parameters[0] = value;
                _excelObject.GetType().InvokeMember("WrapText",
                    System.Reflection.BindingFlags.SetProperty,
                    null,
                    _excelObject,
                    parameters);
            }
        }

        /// <summary>
        /// Obtiene o establece si se produce o no el bloqueo de un objeto al proteger una libreria o una hoja de cálculo
        /// </summary>
        public bool Locked
        {
            get
            {
                // Takes effect only once the worksheet is protected.
                object locked = _excelObject.GetType().InvokeMember("Locked",
                    System.Reflection.BindingFlags.GetProperty,
                    null,
                    _excelObject,
                    null);
                return System.Convert.ToBoolean(locked);
            }
            set
            {
                object[] parameters = new object[1];
                parameters[0] = value;
                _excelObject.GetType().InvokeMember("Locked",
                    System.Reflection.BindingFlags.SetProperty,
                    null,
                    _excelObject,
                    parameters);
            }
        }

        /// <summary>
        /// Devuelve o establece un valor Boolean que indica si las celdas del objeto Range especificado están combinadas.
        /// </summary>
        public bool MergeCells
        {
            get
            {
                object mergeCells = _excelObject.GetType().InvokeMember("MergeCells",
                    System.Reflection.BindingFlags.GetProperty,
                    null,
                    _excelObject,
                    null);
                // Convert.ToBoolean reads a null result as false.
                return System.Convert.ToBoolean(mergeCells);
            }
            set
            {
                object[] parameters = new object[1];
                parameters[0] = value;
                _excelObject.GetType().InvokeMember("MergeCells",
                    System.Reflection.BindingFlags.SetProperty,
                    null,
                    _excelObject,
                    parameters);
            }
        }

        /// <summary>
        /// Copia un rango a otro
        /// </summary>
        /// <param name="destRange">Rango destino de la operación</param>
        public void Copy(
            Range destRange)
        {
            object[] parameters = new object[1];
            // Only the destination's Excel object is passed, and the destination wrapper stays
            // owned by the caller. A null destRange throws NullReferenceException.
            parameters[0] = destRange.ExcelObject;

            _excelObject.GetType().InvokeMember("Copy",
                System.Reflection.BindingFlags.InvokeMethod,
                null,
                _excelObject,
                parameters);
        }

        #endregion

        /// <summary>
        /// Inserta un nuevo rango de celdas
        /// </summary>
        public void Insert()
        {
            // Called with no shift argument, so Excel picks the direction of the shift from the
            // range's shape.
            _excelObject.GetType().InvokeMember("Insert",
                System.Reflection.BindingFlags.InvokeMethod,
                null,
                _excelObject, null);
        }

        /// <summary>
        /// Borra este rango de celdas y mueve el resto de celdas para llenar el espacio.
        /// </summary>
        public void Delete()
        {
            // Also called without a shift argument. This wrapper still needs Dispose after the
            // cells are gone.
            _excelObject.GetType().InvokeMember("Delete",
                System.Reflection.BindingFlags.InvokeMethod,
                null,
                _excelObject, null);
        }

        #region Interior (Relleno)

        /// <summary>
        /// Objeto interior del rango
        /// </summary>
        /// <returns>Objeto Interior</returns>
        public Interior Interior()
        {
            object Interior = _excelObject.GetType().InvokeMember("Interior",
                System.Reflection.BindingFlags.GetProperty,
                null,
                _excelObject,
                null);
            // The Interior wrapper owns the returned object and is disposed separately.
            return new Interior(Interior);
        }
        #endregion

        /// <summary>
        /// Método que devuelve una referencia al objeto Validation para el rango especificado.
        /// El objeto Validation representa los criterios de validación y el error de entrada para el rango especificado.
        /// </summary>
        /// <returns>Objeto Validation.</returns>
        public Validation Validation()
        {
            object validationObj = _excelObject.GetType().InvokeMember("Validation",
                System.Reflection.BindingFlags.GetProperty,
                null,
                _excelObject,
                null);

            return new Validation(validationObj);
        }

        /// <summary>
        /// Método que devuelve un objeto FormatConditions que representa todas las condiciones para el rango.
        /// </summary>
        /// <returns>Objeto FormatConditions.</returns>
        public FormatConditions FormatConditions()
        {
            object formatConditionsObj = _excelObject.GetType().InvokeMember("FormatConditions",
                System.Reflection.BindingFlags.GetProperty,
                null,
                _excelObject,
                null);

            return new FormatConditions(formatConditionsObj);
        }

        #region Selección

        /// <summary>
        /// Método para seleccionar un objeto de rango.
        /// </summary>
        public void Select()
        {
            // Excel fails this call when the range's worksheet is not the active sheet.
            _excelObject.GetType().InvokeMember("Select",
            System.Reflection.BindingFlags.InvokeMethod,
            null,
            _excelObject,
            null);
        }

        #endregion

        #region Salto de página

        /// <summary>
        /// Obtiene o establece el tipo de salto de página del rango.
        /// </summary>
        public Range.XlPageBreak PageBreak
        {
            get
            {
                object PageBreakObj = _excelObject.GetType().InvokeMember("PageBreak",
                    System.Reflection.BindingFlags.GetProperty,
                    null,
                    _excelObject, null);

                // The cast unboxes, so it succeeds only when Excel returns a boxed Int32. Other
                // numeric types throw InvalidCastException, unlike the Convert-based getters.
                return (Range.XlPageBreak)PageBreakObj;
            }
            set
            {
                object[] parameters = new object[1];
                // Sent as a plain integer rather than as the enum.
                parameters[0] = (int)value;

                _excelObject.GetType().InvokeMember("PageBreak",
                    System.Reflection.BindingFlags.SetProperty,
                    null,
                    _excelObject, parameters);
            }
        }
        #endregion

        #region Ancho de la columna

        /// <summary>
        /// Ancho de la columna del rango
        /// </summary>
        public float ColumnWidth
        {
            get
            {
                // Measured in character widths of the standard font, not in points like Width.
                object columnWidthObj = _excelObject.GetType().InvokeMember("ColumnWidth",
                    System.Reflection.BindingFlags.GetProperty,
                    null,
                    _excelObject, null);
                return System.Convert.ToSingle(columnWidthObj);
            }
            set
            {
                object[] parameters = new object[1];
                parameters[0] = System.Convert.ToSingle(value);

                _excelObject.GetType().InvokeMember("ColumnWidth",
                    System.Reflection.BindingFlags.SetProperty,
                    null,
                    _excelObject, parameters);
            }
        }
        #endregion

        #region Alto de la fila

        /// <summary>
        /// Alto de la fila del rango
        /// </summary>
        public float RowHeight
        {
            get
            {
                // Unlike ColumnWidth, row height is in points.
                object rowHeightObj = _excelObject.GetType().InvokeMember("RowHeight",
                    System.Reflection.BindingFlags.GetProperty,
                    null,
                    _excelObject, null);
                return System.Convert.ToSingle(rowHeightObj);
            }
            set
            {
                object[] parameters = new object[1];
                parameters[0] = System.Convert.ToSingle(value);

                _excelObject.GetType().InvokeMember("RowHeight",
                    System.Reflection.BindingFlags.SetProperty,
                    null,
                    _excelObject, parameters);
            }
        }
        #endregion

        #region Merge

        /// <summary>
        /// Une las celdas
        /// </summary>
        public void Merge()
        {
            // Without the Across argument all cells become one merged cell, and Excel keeps only
            // the upper-left value.
            _excelObject.GetType().InvokeMember("Merge",
                System.Reflection.BindingFlags.InvokeMethod,
                null,
                _excelObject, null);
        }

        #endregion

    }
}
