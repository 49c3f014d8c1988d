using System;

namespace Belsara.ExcelLateBinding
{
    /// <summary>
    /// Summary description for Shapes.
    /// </summary>
    public class Shapes : IDisposable
    {
        /// <summary>
        /// Indica si se han destruido ya los recursos utilizados por el objeto
        /// </summary>
        protected bool _disposed;

        /// <summary>
        /// WorkSheet que contiene específicamente esta instancia de Shapes
        /// </summary>
        protected WorkSheet _workSheet;

        /// <summary>
        /// Objeto Excel
        /// </summary>
        protected object _excelObject;

        /// <summary>
        /// Constructor
        /// </summary>
        /// <param name="workSheet">Objeto WorkSheet asociado a la instancia de Shapes que se está creando</param>
        /// <param name="shapesObj">Objeto Excel asociado a la instancia de Shapes que se está creando</param>
        public Shapes(
            WorkSheet workSheet,
            object shapesObj)
        {
            // The worksheet is only borrowed for measuring cells in AddPicture; this instance
            // never disposes it.
            _workSheet = workSheet;
            _excelObject = shapesObj;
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
            // Releases only the Shapes collection. The worksheet is dropped, not disposed, because
            // its owner disposes it.
            if (!_disposed && disposing && _excelObject != null)
                ComObject.Release(_excelObject);

            if (!_disposed)
            {
                _excelObject = null;
                _workSheet = null;
            }

            _disposed = true;
        }

        #endregion

        #region Properties
        /// <summary>
        /// Objeto Excel asociado a la instancia de clase actual
        /// </summary>
        public object ExcelObject
        {
            // The raw object stays owned by this instance and is released when this instance is
            // disposed.
            get { return _excelObject; }
        }

        /// <summary>
        /// Cantidad de objetos Shape que contiene esta colección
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
        /// Obtiene una instancia de Shape de la coleccion dado un indice
        /// </summary>
        /// <param name="index">Índice para el objeto (iniciar en 0)</param>
        /// <returns>Objeto Shape</returns>
        public Shape Item(
            int index)
        {
            object[] parameters = new object[1];
            // Converts the 0-based index to Excel's 1-based one, so index 0 asks for Item(1). The
            // caller disposes the returned Shape.
            parameters[0] = index + 1;

            object shapeObj = _excelObject.GetType().InvokeMember("Item",
                System.Reflection.BindingFlags.InvokeMethod,
                null,
                _excelObject,
                parameters);

            return new Shape(shapeObj);
        }

        /// <summary>
        /// Agrega un objeto de tipo Shape con una imagen
        /// </summary>
        /// <param name="image">Imagen</param>
        /// <param name="rowIndex1">Índice de la primera fila a utilizar para mostrar la imagen dentro de la hoja de cálculo</param>
        /// <param name="columnIndex1">Índice de la primera columna a utilizar para mostrar la imagen dentro de la hoja de cálculo</param>
        /// <param name="rowIndex2">Índice de la última fila a utilizar para mostrar la imagen dentro de la hoja de cálculo</param>
        /// <param name="columnIndex2">Índice de la última columna a utilizar para mostrar la imagen dentro de la hoja de cálculo</param>
        /// <param name="keepAspect">Indica si se debe respetar la relación de aspecto de la imagen original</param>
        /// <returns>Objeto Shape con la imagen</returns>
        public Shape AddPicture(
            System.Drawing.Image image,
            int rowIndex1,
            int columnIndex1,
            int rowIndex2,
            int columnIndex2,
            bool keepAspect)
        {
            // Uses bitmap format for the temporary file.
            return AddPicture(image, rowIndex1, columnIndex1, rowIndex2, columnIndex2, keepAspect, System.Drawing.Imaging.ImageFormat.Bmp);
        }


        /// <summary>
        /// Agrega un objeto de tipo Shape con una imagen
        /// </summary>
        /// <param name="image">Imagen</param>
        /// <param name="rowIndex1">Índice de la primera fila a utilizar para mostrar la imagen dentro de la hoja de cálculo</param>
        /// <param name="columnIndex1">Índice de la primera columna a utilizar para mostrar la imagen dentro de la hoja de cálculo</param>
        /// <param name="rowIndex2">Índice de la última fila a utilizar para mostrar la imagen dentro de la hoja de cálculo</param>
        /// <param name="columnIndex2">Índice de la último columna a utilizar para mostrar la imagen dentro de la hoja de cálculo</param>
        /// <param name="keepAspect">Indica si se debe respetar la relación de aspecto de la imagen original</param>
        /// <param name="imageFormat">Indica el formato a utilizar para almacenar temporalmente la imagen</param>
        /// <returns>Objeto Shape con la imagen</returns>
        public Shape AddPicture(
            System.Drawing.Image image,
            int rowIndex1,
            int columnIndex1,
            int rowIndex2,
            int columnIndex2,
            bool keepAspect,
            System.Drawing.Imaging.ImageFormat imageFormat)
        {
            float left = 0;
            float top = 0;
            float width = 0;
            float height = 0;

            // The picture's top-left corner is the combined size of all rows above and all columns
            // to the left of the target. For row 3 and column 2, the measured range is rows 1-2 of
            // column 1: left is column 1's width and top is the height of rows 1-2. When only one
            // index exceeds 1, the other bound is clamped to 1 to keep the range valid, and its
            // size is not used.
            if (rowIndex1 > 1 || columnIndex1 > 1)
            {
                Range range = _workSheet.Range(1, 1, rowIndex1 > 1 ? rowIndex1 - 1 : 1, columnIndex1 > 1 ? columnIndex1 - 1 : 1);
                if (columnIndex1 > 1) left = range.Width;
                if (rowIndex1 > 1) top = range.Height;
                range.Dispose();
            }

            // Indexes are inclusive and 1-based, so the picture area spans the full target rows
            // and columns.
            Range rangeDestino = _workSheet.Range(rowIndex1, columnIndex1, rowIndex2, columnIndex2);
            width = rangeDestino.Width;
            height = rangeDestino.Height;

            // Keeps the picture's proportions by shrinking one side and centring it in the area.
            // For example, a 200x100 image gives a ratio of 0.5 and a 300x240 area gives 0.8. The
            // height then becomes 150, and top moves down by (240-150)/2 = 45. A relatively taller
            // image shrinks the width and is centred horizontally instead.
            if (keepAspect)
            {
                float width6Area = width;
                float height6Area = height;
                float aspectRatio = (float)image.Height / (float)image.Width;
                float area6AspectRatio = height6Area / width6Area;

                if (aspectRatio <= area6AspectRatio)
                {
                    height = width6Area * aspectRatio;
                    top = top + (height6Area - height) / 2;
                }
                else
                {
                    width = height6Area / aspectRatio;
                    left = left + (width6Area - width) / 2;
                }
            }
            // Only the target range's measurements are needed, so it is released before inserting.
            rangeDestino.Dispose();

            return AddPicture(image, left, top, width, height, imageFormat);
        }

        /// <summary>
        /// Agrega un objeto de tipo Shape con una imagen
        /// </summary>
        /// <param name="image">Imagen</param>
        /// <param name="left">Posición horizontal del objeto</param>
        /// <param name="top">Posición vertival del objeto</param>
        /// <param name="width">Ancho</param>
        /// <param name="height">Alto</param>
        /// <param name="imageFormat">Formato a utilizar para guardar temporalmente la imagen</param>
        /// <returns>Objeto Shape con la imagen</returns>
        public Shape AddPicture(
            System.Drawing.Image image,
            float left,
            float top,
            float width,
            float height,
            System.Drawing.Imaging.ImageFormat imageFormat)
        {
            Shape ret = null;
            // GetTempFileName creates an empty file, and Save overwrites it in the given format
            // regardless of the file's extension.
            string filePath = System.IO.Path.GetTempFileName();

            // Any failure to save or insert is swallowed, and the method then returns null, so
            // callers must check the result.
            try
            {
                image.Save(filePath, imageFormat);
                ret = AddPicture(filePath, left, top, width, height);
            }
            catch
            {
            }

            // The file is deleted whether or not insertion succeeded, and a failed delete is
            // ignored.
            try
            {
                System.IO.File.Delete(filePath);
            }
            catch
            {
            }

            return ret;
        }

        /// <summary>
        /// Agrega un objeto de tipo Shape con una imagen
        /// </summary>
        /// <param name="filePath">Ruta a la imagen</param>
        /// <param name="left">Posición horizontal del objeto</param>
        /// <param name="top">Posición vertival del objeto</param>
        /// <param name="width">Ancho</param>
        /// <param name="height">Alto</param>
        /// <returns>Objeto Shape con la imagen</returns>
        public Shape AddPicture(
            string filePath,
            float left,
            float top,
            float width,
            float height)
        {
            object[] parameters = new object[7];
            parameters[0] = filePath;
            // These are the LinkToFile and SaveWithDocument arguments of Excel's AddPicture, with
            // 0 as false and -1 as true. The picture is copied into the workbook rather than
            // linked, so the source file may be deleted afterwards.
            parameters[1] = (short)0;
            parameters[2] = (short)-1;
            parameters[3] = left;
            parameters[4] = top;
            parameters[5] = width;
            parameters[6] = height;

            object shapeObj = _excelObject.GetType().InvokeMember("AddPicture",
                System.Reflection.BindingFlags.InvokeMethod,
                null,
                _excelObject,
                parameters);

            return new Shape(shapeObj);
        }
		#endregion
    }
}
