using System;
using System.Collections.Generic;
using ExcelCreator;
using System.IO;
using Belsara.BaseCollections;

namespace Belsara.VirtualExcel
{
  /*
   * Excel Book object class. Allows access to the entire virtual Excel Book.
   */
  public class ExcelBook : IDisposable
  {
    protected bool _disposed;		
    private string _bookName= "";
    private XlsCreator _xlbook;
    private ExcelSheets _sheets;
    private List<string> _errors;

    public ExcelBook()
		{
      _xlbook = new XlsCreator();
      _xlbook.KeyWord = "\u0001";
      _sheets = new ExcelSheets(this);
      _errors = new List<string>();      
		}
    ~ExcelBook()
    {
      Dispose(false);
    }
    public void Dispose()
    {
      Dispose(true);
      // Suppress Finalize since resources are released directly.
      GC.SuppressFinalize(this);
    }

    // Dispose method that can be called by either derived classes or the Garbage collector (GC)
    //
    protected virtual void Dispose(bool disposing)
    {
      if (!this._disposed)
      {
        if (disposing)
        {
          //Release all managed resources, ie call dispose directly on managed resource objects
          if (_sheets != null)
            _sheets.Dispose();
          if (_xlbook != null)
            _xlbook.Dispose();
        }
        //Code to release unmanaged resources, if any
        _sheets = null;
        // After disposal, Sheets, XlBook and Errors return null.
        _errors = null;
        _xlbook = null;
        _disposed = true;
      }
    }

    /*
    * ExcelBook members
    */
    public ExcelSheets Sheets 
    {
      get
      {
        return _sheets;
      }
    }
    public XlsCreator XlBook
    {
      get
      {
        return _xlbook;
      }
    }
    public List<string> Errors
    {
      get
      {
        return _errors;
      }
    }
    public bool Open(string openBookName)
    {
      try
      {
        _xlbook.OpenBook(openBookName, "");
        // The name is recorded only after OpenBook succeeds, so IsBookOpened stays false when
        // opening throws.
        _bookName = openBookName; 
        // Wrappers from any earlier book are dropped, so Sheets holds exactly one entry per sheet,
        // indexed 0 to SheetCount-1.
        _sheets.Clear();
				for (int i = 0; i < _xlbook.SheetCount; i++)
        {
          _sheets.Add(i).AttachSheet(i);
        }
        return true;
      }
      catch(Exception ex)
      {
        Errors.Add(ex.Message);
        // Clearing the name marks the book as not opened, so a later Close skips saving.
        _bookName = "";
        return false;
      }
    }
    public bool Close()
    {
      // Saves back to the path the book was opened from.
      return Close(_bookName);
    }	
		public bool Close(string saveBookName)
		{			
			bool result = false;
			// Any exception is swallowed and reported only as a false result.
			try
			{
				if (this.IsBookOpened())
				{
					string backupName = null;
					if (File.Exists(saveBookName))
					{
						backupName = Path.GetTempFileName();
						File.Copy(saveBookName, backupName, true);
						File.Delete(saveBookName);
					}
					try
					{
						_xlbook.CloseBook(true);
					}
					catch
					{
						if (backupName != null)
						{
							File.Copy(backupName, saveBookName, true);
							File.Delete(backupName);
						}
						throw;
					}
					if (backupName != null)
						File.Delete(backupName);
					result = true;
				}
        // Runs whether or not a book was opened, so the object is unusable after any Close.
        Dispose();
			}
			catch{}
			return result;
		}
    public bool IsBookOpened()
    {
      return _bookName.Length > 0;
    }
	}
}
