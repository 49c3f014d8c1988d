namespace Belsara.ExcelLateBinding
{
	using System;
	using System.Runtime.InteropServices;
	
	/// <summary>
	/// Summary description for Shape.
	/// </summary>
	public class Shape : IDisposable
	{
		/// <summary>
		/// Executing Excel object
		/// </summary>
		protected object _excelObject;
		protected bool _disposed = false;
				
		/// <summary>
		/// Public constructor
		/// </summary>
		/// <param name="shapeObj">Excel shape instance</param>
		public Shape( object shapeObj)
	    {
			_excelObject = shapeObj;				
	    }

		#region IDisposable Members

		public void Dispose()
		{
			this.Dispose(true);
			// Take yourself off the Finalization queue 
			// to prevent finalization code for this object
			// from executing a second time.
			GC.SuppressFinalize(this);
		}

		/// <summary>
		/// Only explicit disposal releases the COM object. The flag makes repeat calls no-ops.
		/// </summary>
		protected virtual void Dispose(bool disposing)
		{
			if (!_disposed)
			{
				if (disposing)
				{
					if (_excelObject != null)
					{
						ComObject.Release(_excelObject);
					}
				}
				_excelObject = null;
			}
			_disposed = true;
		}

		#endregion

		/// <summary>
		/// Returns the Excel object
		/// </summary>
		public object ExcelObject
		{
			get
			{
				// The raw reference stays owned by this wrapper and is released when the wrapper
				// is disposed.
				return _excelObject;
			}
		}
			
		/// <summary>
		/// Gets or sets left position of the shape object in points
		/// </summary>
		public float Left
		{
			get
			{
				object obj=_excelObject.GetType().InvokeMember("Left",System.Reflection.BindingFlags.GetProperty,null,_excelObject,null);         
				// Convert.ToSingle accepts any boxed numeric type, whereas a direct (float) cast
				// would throw unless the value were already a float. The same applies to Top,
				// Width and Height.
				return Convert.ToSingle(obj);
			}
			set
			{
				Object [] paramArray = new Object[1];
				// Set values are passed as a boxed float.
				paramArray[0] = value;
				_excelObject.GetType().InvokeMember("Left",System.Reflection.BindingFlags.SetProperty,null,_excelObject,paramArray);
			}
		}

		/// <summary>
		/// Gets or sets top position of the shape object in points.
		/// </summary>
		public float Top
		{
			get
			{
				object obj=_excelObject.GetType().InvokeMember("Top",System.Reflection.BindingFlags.GetProperty,null,_excelObject,null);         
				return  Convert.ToSingle(obj);
			}
			set
			{
				Object [] paramArray = new Object[1];
				paramArray[0] = value;
				_excelObject.GetType().InvokeMember("Top",System.Reflection.BindingFlags.SetProperty,null,_excelObject,paramArray);
			}
		}

		/// <summary>
		/// Gets or sets width of the shape object in points
		/// </summary>
		public float Width
		{
			get
			{
				object obj=_excelObject.GetType().InvokeMember("Width",System.Reflection.BindingFlags.GetProperty,null,_excelObject,null);         
				return  Convert.ToSingle(obj);
			}
			set
			{
				Object [] paramArray = new Object[1];
				paramArray[0] = value;
				_excelObject.GetType().InvokeMember("Width",System.Reflection.BindingFlags.SetProperty,null,_excelObject,paramArray);
			}
		}

		/// <summary>
		/// Gets or sets height of the shape object in points
		/// </summary>
		public float Height
		{
			get
			{
				object obj=_excelObject.GetType().InvokeMember("Height",System.Reflection.BindingFlags.GetProperty,null,_excelObject,null);         
				return  Convert.ToSingle(obj);
			}
			set
			{
				Object [] paramArray = new Object[1];
				paramArray[0] = value;
				_excelObject.GetType().InvokeMember("Height",System.Reflection.BindingFlags.SetProperty,null,_excelObject,paramArray);
			}
		}

		/// <summary>
		/// Delete a Shape
		/// </summary>
		public void Delete()
		{
			// This removes the shape from the sheet, but the wrapper must still be disposed.
			_excelObject.GetType().InvokeMember("Delete",System.Reflection.BindingFlags.InvokeMethod,null,_excelObject,null);
		}		


		/// <summary>
		/// Returns a line object.
		/// </summary>
		public LineFormat Line()
		{
			object lineObj=_excelObject.GetType().InvokeMember("Line",System.Reflection.BindingFlags.GetProperty,null,_excelObject,null);
			// The LineFormat is a separate wrapper that the caller disposes.
			return new LineFormat(lineObj);
		}
	}
}
