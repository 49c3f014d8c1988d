using System;
using System.Collections.Generic;
using Belsara.Utilitys;
using System.Xml;
using System.Drawing;
using System.IO;


namespace Belsara.BaseCollections
{
	/// <summary>
	/// Objeto collection derivado de DataObjectCollectionBase sin encabezado de estructura Xml ni datos
	/// Se llama el evento CollectionEdited cuando se hizo un cambio en la List
	/// </summary>
	[Serializable()]
    public abstract partial class NodeFixedKeyObjectItemBase<TCollection, TKey, TItem> : DataFixedKeyObjectItemBase<TCollection, TKey, TItem>
		where TCollection : NodeFixedKeyCollectionBase<TCollection, TKey, TItem>
		where TKey : struct
		where TItem : NodeFixedKeyObjectItemBase<TCollection, TKey, TItem>
	{
		/// <summary>
		/// Clave del elemento padre
		/// </summary>
		protected TKey _parentItemKey = default(TKey);
		
		/// <summary>
		/// Constructor de NodeObjectItemBase
		/// </summary>
		/// <param name="ownerCollection">Colección de objetos maestra del objeto a crear</param>
		public NodeFixedKeyObjectItemBase(TCollection ownerCollection, TKey key) : base(ownerCollection, key)
		{
		}

		/// <summary>
		/// Representación en string del objeto
		/// </summary>
		/// <returns>Representación en string del objeto</returns>
		public override string ToString()
		{
			return _text;
		}

		/// <summary>
		/// Clave de colección padre
		/// </summary>
		public TKey ParentItemKey
		{
			get
			{
				return _parentItemKey;
			}
			set
			{
				_parentItemKey = value;
			}
		}

		/// <summary>
		/// Importar el objeto
		/// </summary>
		/// <param name="item">Objeto con los valores a importar</param>
		public override void Import(TItem item)
		{
			base.Import(item);
			// The parent key is copied after the base import and is not checked against the keys
			// of this collection.
			_parentItemKey = item._parentItemKey;
		}

		/// <summary>
		/// Importación de los atributos y SubElementos al Xml
		/// </summary>
		/// <param name="parent">Xml al que se le importaran los atributos</param>
		/// <param name="args">Argumentos de importación</param>
		public override void LoadXml(XmlElement parent, XmlIOArgs args)
		{
			base.LoadXml(parent, args);
			// The parent key is read back as text and converted to TKey, which mirrors the
			// conversion used when writing it.
			_parentItemKey = ConvertStringToTKey(XmlTools.GetAttributeValueString(parent, "ParentItemKey"));
		}

		/// <summary>
		/// Exportación de los atributos y SubElementos al Xml spara
		/// </summary>
		/// <param name="parent">Xml al que se le exportaran todos los datos</param>
		/// <param name="args">Argumentos de exportación</param>
		public override void AppendXml(XmlElement parent, XmlIOArgs args)
		{
			base.AppendXml(parent, args);
			XmlTools.AppendAttribute(parent, "ParentItemKey", ConvertTKeyToString(_parentItemKey));
		}

		/// <summary>
		/// Exportación de los atributos al Xml
		/// </summary>
		/// <param name="writer">Escritor Xml en el que se escribirán los datos</param>
		public override void WriteXmlAttribute(XmlWriter writer, XmlIOArgs args)
		{
			base.WriteXmlAttribute(writer, args);
			XmlTools.WriteAttribute(writer, "ParentItemKey", ConvertTKeyToString(_parentItemKey));
		}
	}

	/// <summary>
	/// Objeto collection derivado de DataObjectCollectionBase sin encabezado de estructura Xml ni datos
	/// Se llama el evento CollectionEdited cuando se hizo un cambio en la List
	/// </summary>
	[Serializable()]
    public class DataFixedKeyObjectItem<TCollection, TKey> : DataFixedKeyObjectItemBase<TCollection, TKey, DataFixedKeyObjectItem<TCollection, TKey>>
		where TCollection : DataFixedKeyCollectionBase<TCollection, TKey, DataFixedKeyObjectItem<TCollection, TKey>>
		where TKey : struct
	{
		/// <summary>
		/// Constructor de ObjectItem
		/// </summary>
		/// <param name="ownerCollection">Colección propietaria del objeto</param>
		public DataFixedKeyObjectItem(TCollection ownerCollection, TKey key) : base(ownerCollection, key)
		{
		}
	}

	/// <summary>
	/// Argumentos de exportación de xml que también sirven para descriptores de carpetas
	/// </summary>
	public class XmlIOArgs
	{
		/// <summary>
		/// The folder path is fixed at construction and has no setter.
		/// </summary>
		private string _folderPath;

		/// <summary>
		/// Constructor de XmlIOArgs
		/// </summary>
		/// <param name="folderPath">Carpeta que describirán los objetos de esta colección</param>
		public XmlIOArgs(string folderPath)
		{
			_folderPath = folderPath;
		}

		/// <summary>
		/// Carpeta que describirán los objetos de esta colección
		/// </summary>
		public string FolderPath
		{
			get
			{
				return _folderPath;
			}
		}
	}

	/// <summary>
	/// Elemento de una colección de KeyStringDoubleObjectCollection
	/// </summary>
	[Serializable()]
    public class Property<TCollection, TKey> : FixedKeyObjectItemBase<TCollection, TKey, Property<TCollection, TKey>>
		where TCollection : FixedKeyCollectionBase<TCollection, TKey, Property<TCollection, TKey>>
		where TKey : struct
	{
		/// <summary>
		/// Constructor de KeyStringDoubleObjectItem
		/// </summary>
		/// <param name="ownerCollection">Collección a la que pertenece el elemento</param>
		public Property(TCollection ownerCollection, TKey key)
			: base(ownerCollection, key)
		{
		}

		/// <summary>
		/// Evento que se dispara cuando se modifica el valor
		/// </summary>
		public event EventHandler ValueChanged;

		/// <summary>
		/// Valor de la propiedad
		/// </summary>
		protected string _value = "";

		/// <summary>
		/// Liberación de recursos del objeto
		/// </summary>
		/// <param name="disposing">True si los recursos manejados y no manejados se liberan, False si sólo los recursos no manejados se liberan</param>
		protected override void Dispose(bool disposing)
		{
			if (!_disposed)
			{
				// Handlers are detached before the base release, so no ValueChanged can reach
				// subscribers of a released item.
				ValueChanged = null;
				base.Dispose(disposing);
			}
		}

		/// <summary>
		/// Evento para disparar el evento ValueChanged
		/// </summary>
		/// <param name="e">Argumentos con la información del evento.</param>
		protected void OnValueChanged(EventArgs e)
		{
			if (ValueChanged != null)
				ValueChanged(this, e);
		}

		/// <summary>
		/// Valor de la propiedad
		/// </summary>
		virtual public string Value
		{
			get
			{
				return _value;
			}
			set
			{
				// Assigning an equal string does nothing: the item is not marked unsaved and no
				// event is raised.
				if (_value != value)
				{
					_value = value;
					// Any real change marks the item as unsaved before subscribers are notified,
					// so handlers already see it unsaved.
					_saved = false;
					OnValueChanged(new EventArgs());
				}
			}
		}

		/// <summary>
		/// Valor Entero de la propiedad
		/// </summary>
		public int ValueInt
		{
			get
			{
				return ConvertValue.ToInt(_value);
			}
			set
			{
				Value = value.ToString();
			}
		}

		/// <summary>
		/// Valor Flag de la propiedad
		/// </summary>
		public void SetFlagsValue(int flags, bool status)
		{
			// Flags are read and written through the numeric value. For example, "5" with
			// SetFlagsValue(2, true) becomes "7", and "5" with SetFlagsValue(4, false) becomes
			// "1".
			int v = ValueInt;
			if (status)
			{
				v = v | flags;
			}
			else
			{
				v = v & ~flags;
			}
			// Writing through ValueInt goes through Value, so a change raises ValueChanged and an
			// unchanged result does not.
			ValueInt = v;
		}
		/// <summary>
		/// Valor Booleano de la propiedad
		/// </summary>
		public bool ValueBool
		{
			get
			{
				return ConvertValue.ToBool(_value);
			}
			set
			{
				// bool.ToString writes "True" or "False", and that text is what gets stored and
				// saved.
				Value = value.ToString();
			}
		}

		/// <summary>
		/// Valor Decimal de la propiedad
		/// </summary>
		public decimal ValueDecimal
		{
			get
			{
				return ConvertValue.ToDecimal(_value);
			}
			set
			{
				// decimal.ToString uses the current culture, so the stored text can differ between
				// machines with different number formats.
				Value = value.ToString();
			}
		}

		/// <summary>
		/// Importar el objeto
		/// </summary>
		/// <param name="item">Objeto con los valores a importar</param>
		public override void Import(Property<TCollection, TKey> item)
		{
			base.Import(item);
			// Import copies the field directly, so it raises no ValueChanged and does not touch
			// the saved flag.
			_value = item._value;
		}

		/// <summary>
		/// Importación de los atributos y SubElementos al Xml
		/// </summary>
		/// <param name="parent">Xml al que se le importaran los atributos</param>
		/// <param name="args">Argumentos de importación</param>
		public override void LoadXml(XmlElement parent, XmlIOArgs args)
		{
			base.LoadXml(parent, args);
			// Loading also sets the field directly, without raising the event or marking the item
			// unsaved.
			_value = XmlTools.GetAttributeValueString(parent, "Value");
		}

		/// <summary>
		/// Exportación de los atributos y SubElementos al Xml spara
		/// </summary>
		/// <param name="parent">Xml al que se le exportaran todos los datos</param>
		/// <param name="args">Argumentos de exportación</param>
		public override void AppendXml(XmlElement parent, XmlIOArgs args)
		{
			base.AppendXml(parent, args);
			XmlTools.AppendAttribute(parent, "Value", _value);
		}
	}

	/// <summary>
	/// Collección de objetos derivado de DataObjectCollectionBase con encabezado de estructura XML ni datos
	/// Se llama el evento CollectionEdited cuando se hizo un cambio en la List
	/// </summary>
	[Serializable()]
    public abstract class CountKeyCollectionBase<TCollection, TItem> : FixedKeyCollectionBase<TCollection, int, TItem>
		where TCollection : CountKeyCollectionBase<TCollection, TItem>
		where TItem : CountKeyObjectItemBase<TCollection, TItem>
	{
		/// <summary>
		/// Constructor de ObjectCollection
		/// </summary>
		public CountKeyCollectionBase() : this(1)
		{
		}
		/// <summary>
		/// Clave de inicio para el primer elemento
		/// </summary>
		protected int _startKey = 1;
		/// <summary>
		/// Clave del próximo elemento
		/// </summary>
		protected int _newKey = 1;

		/// <summary>
		/// Constructor de ObjectCollection
		/// </summary>
		/// <param name="startKey">Próximo valor de clave</param>
		public CountKeyCollectionBase(int startKey)
		{
			_startKey = startKey;
			_newKey = startKey;
		}

		/// <summary>
		/// Limpiar la Collección
		/// </summary>
		public override void Clear()
		{
			base.Clear();
			// Clear restarts numbering from the start key given to the constructor, so keys handed
			// out before the clear can be reused.
			_newKey = _startKey;
		}

		/// <summary>
		/// Próxima Key que tendrá un elemento nuevo sin aumentar la misma
		/// </summary>
		virtual public int NewKey
		{
			get
			{
				return _newKey;
			}
		}

		/// <summary>
		/// Creación de la Key subsiguiente
		/// </summary>
		/// <returns>Key subsiguiente</returns>
		virtual public int CreateKey()
		{
			// The key is read through the virtual NewKey, then the field is incremented. An
			// override of NewKey changes the returned key, but the counter still only moves by
			// one.
			int newKey = NewKey;
			_newKey++;
			return newKey;
		}

		/// <summary>
		/// Agrega un objeto a la Collección
		/// </summary>
		/// <param name="item">Objeto a agregar a la Collección</param>
		protected override void Add(TItem item)
		{
			base.Add(item);
			// An item added with an explicit key pushes the counter past that key, so later
			// automatic keys never collide with it. For example, with _newKey at 3, adding key 10
			// sets _newKey to 11. Adding key 2 leaves it at 3.
			if (item.Key >= _newKey)
			{
				_newKey = item.Key + 1;
			}
		}

		/// <summary>
		/// Crea un elemento nuevo y lo añade a esta colección
		/// </summary>
		/// <returns>Nuevo elemento con la clave actualizada y colección actual</returns>
		virtual public TItem Add()
		{
			// Every call takes a new key from the counter, even if base.Add then throws.
			return base.Add(CreateKey());
		}

		/// <summary>
		/// Crea un elemento nuevo con un valor específico para la Key 
		/// </summary>
		/// <param name="key">Key para el elemento</param>
		/// <returns>Nuevo elemento</returns>
		public override TItem Add(int key)
		{
			return base.Add(key);
		}

		/// <summary>
		/// Crea un elemento nuevo con un valor específico y una imagen
		/// </summary>
		/// <param name="key">Key para el elemento</param>
		/// <param name="image">Imagen a asignar</param>
		public override TItem Add(int key, Image image)
		{
			return base.Add(key, image);
		}

		/// <summary>
		/// Importar la Collección
		/// </summary>
		/// <param name="collection">Collección con los valores a importar</param>
		public override void Import(TCollection collection)
		{
			base.Import(collection);
			// The key counters are copied with the contents, so automatic keys in this collection
			// continue where the source collection left off.
			_startKey = collection._startKey;
			_newKey = collection._newKey;
		}
	}

	/// <summary>
	/// Collección de objetos derivado de DataObjectCollectionBase con encabezado de estructura XML ni datos
	/// Se llama el evento CollectionEdited cuando se hizo un cambio en la List
	/// </summary>
	[Serializable()]
    public abstract class DataCountKeyCollectionBase<TCollection, TItem> : CountKeyCollectionBase<TCollection, TItem>
		where TCollection : DataCountKeyCollectionBase<TCollection, TItem>
		where TItem : DataCountKeyObjectItemBase<TCollection, TItem>
	{
		/// <summary>
		/// Constructor de ObjectCollection
		/// </summary>
		public DataCountKeyCollectionBase() : this(1)
		{
		}

		/// <summary>
		/// Constructor de ObjectCollection
		/// </summary>
		/// <param name="startKey">Próximo valor de clave</param>
		public DataCountKeyCollectionBase(int startKey) : base(startKey)
		{
		}

		/// <summary>
		/// Crea un elemento nuevo y lo añade a esta colección con el siguiente valor de Key disponible
		/// </summary>
		/// <param name="text">Texto a asignar al nuevo elemento</param>
		/// <returns>Nuevo elemento con la clave actualizada</returns>
		virtual public TItem Add(string text)
		{
			// The key is taken from the counter before the item exists, so a failed add still uses
			// up that key.
			return Add(CreateKey(), text);
		}

		/// <summary>
		/// Crea un elemento nuevo y lo añade a esta colección con un valor específico para la Key
		/// </summary>
		/// <param name="key">Key a asignar</param>
		/// <param name="text">Texto a asignar</param>
		/// <returns>Nuevo elemento con la clave actualizada</returns>
		virtual public TItem Add(int key, string text)
		{
			TItem item = base.Add(key);
			item.Text = text;
			return item;
		}

		/// <summary>
		/// Crea un elemento nuevo y con una imagen, y lo añade a esta colección con el siguiente valor de Key disponible
		/// </summary>
		/// <param name="text">Texto a asignar al nuevo elemento</param>
		/// <param name="image">Imagen a asignar al nuevo elemento</param>
		/// <returns>Nuevo elemento con la clave actualizada</returns>
		virtual public TItem Add(string text, Image image)
		{
			return Add(CreateKey(), text, image);
		}

		/// <summary>
		/// Crea un elemento nuevo con un texto e imagen específicos para la key
		/// </summary>
		/// <param name="key">Key para el elemento</param>
		/// <param name="text">Texto para el elemento</param>
		/// <param name="image">Imagen a asignar</param>
		/// <returns>Nuevo elemento</returns>
		virtual public TItem Add(int key, string text, Image image)
		{
			TItem item = base.Add(key, image);
			item.Text = text;
			return item;
		}

		/// <summary>
		/// Obtener el Primer item cuyo texto es el pasado por parámetro, sino retorna null/Nothing
		/// </summary>
		/// <param name="text">Texto por el cual buscar</param>
		/// <returns>Objeto que coincide con el texto, sino Nulo</returns>
		virtual public TItem ItemOfText(string text)
		{
			TItem retItem = default(TItem);

			foreach (TItem item in this)
			{
				// The comparison is exact and case-sensitive. The first match in enumeration order
				// wins.
				if (item.Text == text)
				{
					retItem = item;
					break;
				}
			}

			return retItem;
		}

		/// <summary>
		/// Obtenció de un texto único siguiente al texto predefinido
		/// </summary>
		/// <param name="prefixText">Texto por predefinido por delante del valor único</param>
		/// <returns>Texto único siguiente al texto predefinido</returns>
		public virtual string GetUniqueText(string prefixText)
		{
			string newText = prefixText;

			// Keeps changing the label until no item uses it. This relies on IncrementIndexLabel
			// giving a different text each time. An empty collection returns the prefix unchanged.
			while (ItemOfText(newText) != null)
			{
				newText = TextTools.IncrementIndexLabel(newText);
			}

			return newText;
		}
	}

	/// <summary>
	/// Collección de objetos derivado de DataObjectCollectionBase con encabezado de estructura XML ni datos
	/// Se llama el evento CollectionEdited cuando se hizo un cambio en la List
	/// </summary>
	[Serializable()]
    public abstract class NodeCountKeyCollectionBase<TCollection, TItem> : DataCountKeyCollectionBase<TCollection, TItem> 
		where TCollection : NodeCountKeyCollectionBase<TCollection, TItem>
		where TItem : NodeCountKeyObjectItemBase<TCollection, TItem>
	{

		/// <summary>
		/// Crea un elemento nuevo con clave nueva y lo añade a esta colección
		/// </summary>
		/// <param name="parentItem">Elemento contenedor de este elemento</param>
		/// <param name="text">Texto para el elemento</param>
		/// <returns>Nuevo elemento</returns>
		virtual public TItem Add(TItem parentItem, string text)
		{
			return Add(parentItem, CreateKey(), text);
		}

		/// <summary>
		/// Crea un elemento nuevo con un texto e imagen específicos para la key
		/// </summary>
		/// <param name="parentItem">Elemento contenedor de este elemento</param>
		/// <param name="key">Key para el elemento</param>
		/// <param name="text">Texto para el elemento</param>
		/// <returns>Nuevo elemento</returns>
		virtual public TItem Add(TItem parentItem, int key, string text)
		{
			TItem item = base.Add(key);
			// A null parent is stored as key 0, which ObjectItemKey.None defines as having no
			// parent.
			if (parentItem == null)
			{
				item.ParentItemKey = (int)ObjectItemKey.None;
			}
			else
			{
				// Only the parent's key is stored, not a reference. The parent can be in another
				// collection, or removed later, without this link changing.
				item.ParentItemKey = parentItem.Key;
			}
			item.Text = text;
			return item;
		}

		/// <summary>
		/// Crea un elemento nuevo con un texto e imagen específicos para la key
		/// </summary>
		/// <param name="parentItem">Elemento contenedor de este elemento</param>
		/// <param name="key">Key para el elemento</param>
		/// <param name="text">Texto para el elemento</param>
		/// <param name="image">Imagen a asignar</param>
		/// <returns>Nuevo elemento</returns>
		virtual public TItem Add(TItem parentItem, int key, string text, Image image)
		{
			// The image overload applies the same parent rule: null becomes 0.
			TItem item = base.Add(key, image);
			if (parentItem == null)
			{
				item.ParentItemKey = (int)ObjectItemKey.None;
			}
			else
			{
				item.ParentItemKey = parentItem.Key;
			}
			item.Text = text;
			return item;
		}
	}
    /// <summary>
    /// Objeto collection derivado de DataObjectCollectionBase sin encabezado de estructura Xml ni datos
    /// Se llama el evento CollectionEdited cuando se hizo un cambio en la List
    /// </summary>
    [Serializable()]
    public class FixedKeyObjectItem<TCollection, TKey> : FixedKeyObjectItemBase<TCollection, TKey, FixedKeyObjectItem<TCollection, TKey>>
        where TCollection : FixedKeyCollectionBase<TCollection, TKey, FixedKeyObjectItem<TCollection, TKey>>
        where TKey : struct
    {
        /// <summary>
        /// Constructor de ObjectItem
        /// </summary>
        /// <param name="ownerCollection">Colección propietaria del objeto</param>
        public FixedKeyObjectItem(TCollection ownerCollection, TKey key)
            : base(ownerCollection, key)
        {
        }
    }

    /// <summary>
    /// Collección de objetos derivado de DataObjectCollectionBase con encabezado de estructura XML ni datos
    /// Se llama el evento CollectionEdited cuando se hizo un cambio en la List
    /// </summary>
    [Serializable()]
    public class DataFixedKeyCollection<TCollection, TKey> : DataFixedKeyCollectionBase<TCollection, TKey, DataFixedKeyObjectItem<TCollection, TKey>>
        where TCollection : DataFixedKeyCollection<TCollection, TKey>
        where TKey : struct
    {
        /// <summary>
        /// Constructor de ObjectCollection
        /// </summary>
        public DataFixedKeyCollection()
        {
        }
    }

    /// <summary>
    /// Delegado para los eventos de manejo de collección
    /// </summary>
    public delegate void CollectionBaseEventHandler(object sender, System.EventArgs e);

    /// <summary>
    /// Calls members by name through reflection, for collections whose generic type is not known at
    /// compile time. A missing member fails only at run time.
    /// </summary>
    public class CountKeyCollectionInvoke
    {
        protected object _collection;
        protected Type _collectionType;

        public CountKeyCollectionInvoke(object collection)
        {
            _collection = collection;
            // A null collection throws here, in the constructor.
            _collectionType = collection.GetType();
        }

		/// <summary>
		/// Tipo de Items de este tipo de Collección
		/// </summary>
        public Type ItemType 
        {
            get
            {
                return (Type)_collectionType.InvokeMember(
                    "ItemType",
                    System.Reflection.BindingFlags.GetProperty,
                    null,
                    _collection,
                    null);
            }
        }

		/// <summary>
		/// Si contiene en la Collección un elemento con ídice específico
		/// </summary>
		/// <param name="key">Clave o ídice de la Collección</param>
		/// <returns>True si la Collección contiene un elemento con este ídice, sino False</returns>
        public bool Contains(int key)
        {
            return (bool)_collectionType.InvokeMember(
                "Contains",
                System.Reflection.BindingFlags.InvokeMethod,
                null,
                _collection,
                new object[] {key});
        }

        /// <summary>
        /// "Item" is the runtime name of a C# indexer, so this reaches the collection's indexer.
        /// </summary>
        public object this[int key]
        {
            get
            {
                return _collectionType.InvokeMember(
                    "Item",
                    System.Reflection.BindingFlags.GetProperty,
                    null,
                    _collection,
                    new object[] {key});
            }
        }

        /// <summary>
        /// Creación de un Item nuevo y añadirlo a la Collección, retorna el Item creado
        /// </summary>
        /// <returns>Item creado</returns>
        public object Add()
        {
            // Invokes the overload of Add that takes no arguments, which in CountKeyCollectionBase
            // creates an item with the next automatic key.
            return _collectionType.InvokeMember(
                "Add",
                System.Reflection.BindingFlags.InvokeMethod,
                null,
                _collection,
                null);
        }

		/// <summary>
		/// Elimina de la Collección un elemento con ídice específico
		/// </summary>
		/// <param name="key">Clave o ídice de la Collección</param>
        public void Remove(int key)
        {
            _collectionType.InvokeMember(
                "Remove",
                System.Reflection.BindingFlags.InvokeMethod,
                null,
                _collection,
                new object[] { key });
        }
	}

	/// <summary>
	/// Tipo de archivo o carpeta temporal
	/// </summary>
	public enum TemporaryType
	{
		/// <summary>
		/// Archivo temporal
		/// </summary>
		File,
		/// <summary>
		/// Carpeta temporal
		/// </summary>
		Folder
	}

	/// <summary>
	/// Archivo o carpeta temporal
	/// </summary>
    public class TemporaryFile : CountKeyObjectItemBase<TemporaryFiles, TemporaryFile>
	{
		/// <summary>
		/// Cantidad de intentos máximos para crear el archivo
		/// </summary>
		protected const int CreateTryCount = 1024;


		/// <summary>
		/// Tipo del archivo
		/// </summary>
		protected TemporaryType _type;
		/// <summary>
		/// Ruta completa del archivo
		/// </summary>
		protected string _fullPath = "";

		/// <summary>
		/// Creador del archivo temporal
		/// </summary>
		/// <param name="ownerCollection">Collección que contendrá esta nueva carpeta</param>
		/// <param name="key">Key de la carpeta</param>
		/// <param name="type">Tipo de la carpeta o archivo</param>
		public TemporaryFile(TemporaryFiles ownerCollection, int key, TemporaryType type, TemporaryFile parentFolder, string namePrefix, string extension)
			: base(ownerCollection, key)
		{
			_type = type;
			// A parent that is a file and not a folder is ignored, and the item is created in the
			// system temp folder instead.
			if (parentFolder != null && parentFolder.Type != TemporaryType.Folder)
			{
				parentFolder = null;
			}
			if (type == TemporaryType.File)
			{
				_fullPath = CreateTempFile(parentFolder, namePrefix, extension);
			}
			else
			{
				_fullPath = CreateTempFolder(parentFolder, namePrefix);
			}
		}


		/// <summary>
		/// Liberación de recursos
		/// </summary>
		/// <param name="disposing">True si se deben liberar recursos manejados</param>
		protected override void Dispose(bool disposing)
		{
			if (!_disposed)
			{
				// Free other state (managed objects).
				if (disposing)
				{
					// An empty path means creation failed or the item was already released, so
					// there is nothing to delete.
					if (_fullPath.Length > 0)
					{
						try
						{
							if (_type == TemporaryType.File)
							{
								File.Delete(_fullPath);
							}
							else
							{
								// The recursive delete also removes everything inside the folder,
								// including files other items created there. Those items later
								// find their paths already gone, and that failure is ignored.
								Directory.Delete(_fullPath, true);
							}
						}
						catch
						{
						}
						// Clearing the path stops a second release from deleting again. A path
						// that failed to delete is also dropped and no longer tracked.
						_fullPath = "";
					}
				}
				base.Dispose(disposing);
			}
		}

		/// <summary>
		/// Creación del archivo temporal
		/// </summary>
		/// <param name="parentFolder">Carpeta que contendrá el archivo</param>
		/// <param name="extension">Extensión para nombrar el archivo</param>
		/// <returns>Nombre exacto del archivo autogenerado</returns>
		protected virtual string CreateTempFile(TemporaryFile parentFolder, string namePrefix, string extension)
		{
			string newFullPath = "";
			// The system temp file name is used only when no folder, prefix or extension is given.
			// Any one of them switches to the custom naming loop below.
			bool defaultPath = parentFolder == null && (namePrefix == null || namePrefix.Length == 0) && (extension == null || extension.Length == 0);

			if (defaultPath)
			{
				// Ruta por predefinido
				try
				{
					// GetTempFileName creates an empty file on disk. If it throws, the path is
					// left empty and the item gets no file.
					newFullPath = Path.GetTempFileName();
				}
				catch
				{
					newFullPath = "";
				}
			}
			else
			{
				// Ruta personalizada
				string parentFolderPath = null;

				if (parentFolder == null)
				{
					parentFolderPath = Path.GetTempPath();
				}
				else
				{
					parentFolderPath = parentFolder.FullPath;
				}

				if (extension == null || extension.Length == 0)
				{
					// A missing extension becomes ".tmp" in the custom naming path.
					extension = ".tmp";
				}

				string filename = null;
				int createTryCount = 1;
				FileStream fs = null;
				// The random part is chosen once. Retries add a counter to the same name:
				// "pabc.tmp", then "pabc2.tmp", "pabc3.tmp" and so on, up to CreateTryCount
				// attempts.
				string randomFilename = Path.GetFileNameWithoutExtension(Path.GetRandomFileName());
				if (!string.IsNullOrEmpty(namePrefix))
				{
					randomFilename = namePrefix + randomFilename;
				}
				do
				{
					filename = randomFilename + (createTryCount == 1 ? "" : createTryCount.ToString()) + extension;
					newFullPath = Path.Combine(parentFolderPath, filename);
					try
					{
						// CreateNew throws if the file already exists, so an existing file is
						// never overwritten. That counts as a failed try, and the next name is
						// attempted.
						fs = File.Open(newFullPath, FileMode.CreateNew);
					}
					catch
					{
						fs = null;
						// If all attempts fail, the method returns an empty path rather than
						// throwing.
						newFullPath = "";
					}
					createTryCount++;
				}
				while (fs == null && createTryCount <= CreateTryCount);
				if (fs != null)
				{
					// The stream is only used to reserve the name. It is closed so the caller can
					// open or delete the file.
					fs.Close();
				}
			}
			return newFullPath;
		}

		/// <summary>
		/// Creación de la carpeta temporal
		/// </summary>
		/// <param name="parentFolder">Carpeta que contendrá la carpeta</param>
		/// <param name="namePrefix">Nombre para la carpeta</param>
		/// <returns>Nombre exacto de la carpeta autogenerada</returns>
		protected virtual string CreateTempFolder(TemporaryFile parentFolder, string namePrefix)
		{
			string newFullPath = "";
			string parentFolderPath = null;
			if (parentFolder == null)
			{
				parentFolderPath = Path.GetTempPath();
			}
			else
			{
				parentFolderPath = parentFolder.FullPath;
			}

			string foldername = null;
			int createTryCount = 1;
			DirectoryInfo di = null;
			do
			{
				// Without a prefix, every attempt draws a fresh random name. With a prefix,
				// attempts are "name", "name2", "name3" and so on, so the first folder gets the
				// bare prefix.
				if (string.IsNullOrEmpty(namePrefix))
				{
					foldername = Path.GetFileNameWithoutExtension(Path.GetRandomFileName());
				}
				else
				{
					foldername = namePrefix + (createTryCount == 1 ? "" : createTryCount.ToString());
				}
				newFullPath = Path.Combine(parentFolderPath, foldername);
				try
				{
					// A folder that already exists is not reused. di stays null and the loop moves
					// on to the next name.
					if (!Directory.Exists(newFullPath))
					{
						di = Directory.CreateDirectory(newFullPath);
					}
				}
				catch
				{
					di = null;
					newFullPath = "";
				}
				createTryCount++;
			}
			while (di == null && createTryCount <= CreateTryCount);
			return newFullPath;
		}

		/// <summary>
		/// Tipo del archivo
		/// </summary>
		public TemporaryType Type
		{
			get
			{
				return _type;
			}
		}

		/// <summary>
		/// Ruta completa del archivo
		/// </summary>
		public string FullPath
		{
			get
			{
				return _fullPath;
			}
		}
	}

	/// <summary>
	/// Manejador de archivos y carpeta temporales
	/// </summary>
    public class TemporaryFiles : CountKeyCollectionBase<TemporaryFiles, TemporaryFile>
	{
		/// <summary>
		/// Prefijo predefinido del nombre de los archivos nuevos
		/// </summary>
		protected string _defaultFileNamePrefix = "";
		/// <summary>
		/// Prefijo predefinido del nombre de las carpetas nuevas
		/// </summary>
		protected string _defaultFolderNamePrefix = "";

		/// <summary>
		/// Constructor de la colección de objetos
		/// </summary>
		public TemporaryFiles() : base()
		{
		}

		/// <summary>
		/// Constructor de la colección de objetos
		/// </summary>
		/// <param name="defaultFileNamePrefix">Prefijo del nombre de los archivos nuevos</param>
		/// <param name="defaultFolderNamePrefix">Prefijo del nombre de las carpetas nuevas</param>
		public TemporaryFiles(string defaultFileNamePrefix, string defaultFolderNamePrefix) : base()
		{
			_defaultFileNamePrefix = defaultFileNamePrefix;
			_defaultFolderNamePrefix = defaultFolderNamePrefix;
		}

		/// <summary>
		/// Creación de un archivo temporal
		/// </summary>
		/// <returns>Archivo temporal creado</returns>
		public TemporaryFile AddFile()
		{
			// With the default empty prefix, AddFile() takes the GetTempFileName path.
			return Add(TemporaryType.File, null, _defaultFileNamePrefix, null);
		}

		/// <summary>
		/// Creación de un archivo temporal
		/// </summary>
		/// <param name="namePrefix">Prefijo del nombre del archivo</param>
		/// <returns>Archivo temporal creado</returns>
		public TemporaryFile AddFile(string namePrefix)
		{
			return Add(TemporaryType.File, null, namePrefix, null);
		}

		/// <summary>
		/// Creación de un archivo temporal
		/// </summary>
		/// <param name="parentFolder">Carpeta que lo contendrá</param>
		/// <param name="namePrefix">Prefijo del nombre del archivo</param>
		/// <returns>Archivo temporal creado</returns>
		public TemporaryFile AddFile(TemporaryFile parentFolder, string namePrefix)
		{
			return Add(TemporaryType.File, parentFolder, namePrefix, null);
		}

		/// <summary>
		/// Creación de un archivo temporal
		/// </summary>
		/// <param name="parentFolder">Carpeta que lo contendrá</param>
		/// <param name="namePrefix">Prefijo del nombre del archivo</param>
		/// <param name="extension">Extensión del archivo</param>
		/// <returns>Archivo temporal creado</returns>
		public TemporaryFile AddFile(TemporaryFile parentFolder, string namePrefix, string extension)
		{
			return Add(TemporaryType.File, parentFolder, namePrefix, extension);
		}

		/// <summary>
		/// Creación de una carpeta temporal
		/// </summary>
		/// <returns>Carpeta temporal creada</returns>
		public TemporaryFile AddFolder()
		{
			return Add(TemporaryType.Folder, null, _defaultFolderNamePrefix, null);
		}

		/// <summary>
		/// Creación de una carpeta temporal
		/// </summary>
		/// <param name="namePrefix">Prefijo del nombre de la carpeta</param>
		/// <returns>Carpeta temporal creada</returns>
		public TemporaryFile AddFolder(string namePrefix)
		{
			return Add(TemporaryType.Folder, null, namePrefix, null);
		}
		
		/// <summary>
		/// Añadir un archivo al manejador
		/// </summary>
		/// <param name="Type">Tipo de temporal a añadir, archivo o carpeta</param>
		/// <param name="parentFolder">Carpeta que lo contendrá</param>
		/// <param name="namePrefix">Prefijo del nombre del archivo</param>
		/// <param name="extension">Extensión del archivo</param>
		/// <returns>Archivo temporal creado</returns>
		public TemporaryFile Add(TemporaryType Type, TemporaryFile parentFolder, string namePrefix, string extension)
		{
			// The key is consumed and the file or folder is created on disk before the item joins
			// the collection. If the add then fails, the file stays on disk with no item to delete
			// it.
			TemporaryFile temporalFile = CreateItem(CreateKey(), Type, parentFolder, namePrefix, extension);
			this.Add(temporalFile);
			return temporalFile;
		}

		/// <summary>
		/// Creación de un elemento
		/// </summary>
		/// <param name="key">Key asignada al elemento</param>
		/// <returns>Elemento creado</returns>
		protected override object CreateItem(int key, ObjectCreateItemArgs args)
		{
			// The general creation path always makes a file with the default file prefix and never
			// a folder.
			return CreateItem(key, TemporaryType.File, null, _defaultFileNamePrefix, null);
		}

		/// <summary>
		/// Creación de un elemento
		/// </summary>
		/// <param name="Type">Tipo de temporal a añadir, archivo o carpeta</param>
		/// <param name="parentFolder">Carpeta que lo contendrá</param>
		/// <param name="namePrefix">Prefijo del nombre del archivo</param>
		/// <param name="extension">Extensión del archivo</param>
		/// <returns>Archivo temporal creado</returns>
		protected virtual TemporaryFile CreateItem(int key, TemporaryType Type, TemporaryFile parentFolder, string namePrefix, string extension)
		{
			return new TemporaryFile(this, key, Type, parentFolder, namePrefix, extension);
		}
	}

	/// <summary>
	/// Objeto collection derivado de DataObjectCollectionBase sin encabezado de estructura Xml ni datos
	/// Se llama el evento CollectionEdited cuando se hizo un cambio en la List
	/// </summary>
	[Serializable()]
    public class NodeFixedKeyObjectItem<TCollection, TKey> : NodeFixedKeyObjectItemBase<TCollection, TKey, NodeFixedKeyObjectItem<TCollection, TKey>>
		where TCollection : NodeFixedKeyCollectionBase<TCollection, TKey, NodeFixedKeyObjectItem<TCollection, TKey>>
		where TKey : struct
    {
        /// <summary>
        /// Constructor de ObjectItem
        /// </summary>
        /// <param name="ownerCollection">Colección propietaria del objeto</param>
        public NodeFixedKeyObjectItem(TCollection ownerCollection, TKey key)
            : base(ownerCollection, key)
        {
        }
    }

    /// <summary>
    /// Claves de los objetos estándares dentro del sistema
    /// El valor "0" se entenderá que no pertenece a ninguna clave o no tiene padre/hijo
    /// </summary>
    public enum ObjectItemKey
    {
        /// <summary>
        /// No pertenece a ninguna clave o no tiene padre/hijo
        /// </summary>
        None = 0
    }
}
