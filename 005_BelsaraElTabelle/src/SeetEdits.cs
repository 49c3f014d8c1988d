/*
 * Keeps, for each registered Sheet, a backing collection object and a tag mode, and acts as the
 * row copy, paste and delete handlers that keep each row's Tag in step with items in that
 * collection. A row is linked to its item through Tag, which holds either the item's int key or
 * the item object itself. The collection and its items are reached only through the
 * CountKeyCollectionInvoke and CountKeyObjectItemInvoke wrappers. A sheet must be registered with
 * Add before the handlers act on it; events from sheets that are not registered are ignored.
 * CopyRow fills the copy buffer, CanPasteRow rejects data of the wrong item type, and PasteRow and
 * DeleteRow create, update or remove collection items to match the rows.
 */
using System;
using System.Collections.Generic;

using GrapeCity.Win.ElTabelleSheet;
using Belsara.Utilitys;
using Belsara.BaseCollections;

namespace Belsara.ElTabelle
{
    public class SeetEdits : IDisposable
    {

        /// <summary>
        /// Says what a row's Tag holds: with Key it holds the item's int key, and with Item it
        /// holds the item object, whose Key is read through CountKeyObjectItemInvoke.
        /// </summary>
        public enum RowTagTypes
        {
            Key,
            Item
        }

        /// <summary>
        /// Registration data for one sheet; the collection is kept as object and is only used
        /// through CountKeyCollectionInvoke.
        /// </summary>
        protected struct SheetEditInfo
        {
            private object _rowsCollection;
            private RowTagTypes _rowTagType;

            public SheetEditInfo(object rowsCollection, RowTagTypes rowTagType)
            {
                this._rowsCollection = rowsCollection;
                this._rowTagType = rowTagType;
            }

            public object RowsCollection
            {
                get
                {
                    return this._rowsCollection;
                }
            }

            public RowTagTypes RowTagType
            {
                get
                {
                    return this._rowTagType;
                }
            }

        }

        #region IDisposable メンバ
        /// <summary>
        /// Guards Dispose(bool), so the references are released on the first call only.
        /// </summary>
        protected bool _disposed = false;

        #region メンバ変数

        private EditManager _editManager;
        /// <summary>
        /// Holds one entry per sheet; since Dictionary.Add is used, registering the same sheet
        /// twice throws ArgumentException.
        /// </summary>
        private Dictionary<Sheet, SheetEditInfo> _items;

        #endregion

        #region コンストラクタ・デストラクタ
        public SeetEdits(EditManager editManager)
        {
            this._editManager = editManager;
            this._items = new Dictionary<Sheet, SheetEditInfo>();
        }

        /// <summary>
        /// The finalizer path only drops references, because this class holds no unmanaged
        /// resources.
        /// </summary>
        ~SeetEdits()
        {
            Dispose(false);
        }
        #endregion

        #region 破棄
        // .NET Framework 共通設計パターン IDisposable (アンマネージリソースを使わない場合)
        public void Dispose()
        {
            Dispose(true);
            // After an explicit dispose the finalizer has nothing left to do, so it is suppressed.
            GC.SuppressFinalize(this);
        }

        protected virtual void Dispose(bool disposing)
        {
            if (!this._disposed)
            {
                // マネージリソースの開放
                // disposingがtrueのときは、Dispose()経由
                // falseのときは、デストラクタ経由が、呼ばれたとき
                this._editManager = null;
                this._items = null;
            }
            // This is set on every call, so later calls skip the release.
            this._disposed = true;
        }
        #endregion

        #endregion


        public void Clear()
        {
            this._items.Clear();
        }

        public bool Contains(Sheet sheet)
        {
            return this._items.ContainsKey(sheet);
        }

        public void Add(Sheet sheet, Object rowsCollection, RowTagTypes rowTagType)
        {
            this._items.Add(sheet, new SheetEditInfo(rowsCollection, rowTagType));
        }

        public void Remove(Sheet sheet)
        {
            // Removing a sheet that is not registered does nothing, which is how Dictionary.Remove
            // behaves.
            this._items.Remove(sheet);
        }

        /// <summary>
        /// Handler for row copy. For each copied row, e.Datas at the same index gets a new item of
        /// the collection's item type, built with the row's key and loaded with the stored item's
        /// values. The sender must be a Sheet, or the cast throws.
        /// </summary>
        public void CopyRow(Object sender, SheetRowDatasEventArgs e)
        {
            Sheet sheet = (Sheet)sender;
            if (this.Contains(sheet))
            {
                SheetEditInfo info = this._items[sheet];
                CountKeyCollectionInvoke rowsCollection1 = new CountKeyCollectionInvoke(info.RowsCollection);
                Type itemType = rowsCollection1.ItemType;
                for(int index1 = 0 ; index1 < e.Rows.Count ; index1++)
                {
                    int sheetRow = e.Rows[index1];
                    // The entry starts as null, so a row with no Tag, or one whose key is missing
                    // from the collection, gives null data, and PasteRow treats null data as
                    // clearing the target row.
                    e.Datas[index1] = null;
                    Object tagObject = sheet.Rows[sheetRow].Tag;
                    if(tagObject != null)
                    {
                        int rowTag = 0;
                        if (info.RowTagType == RowTagTypes.Key)
                        {
                            // In Key mode the Tag is unboxed directly; a Tag that is not an int
                            // throws InvalidCastException.
                            rowTag = (int)tagObject;
                        }
                        else
                        {
                            CountKeyObjectItemInvoke rowsItem1 = new CountKeyObjectItemInvoke(tagObject);
                            rowTag = rowsItem1.Key;
                        }

                        if(rowsCollection1.Contains(rowTag))
                        {
                            // Builds a separate item with the same key rather than handing out the
                            // stored item, then imports the stored values into it.
                            Object data1 = CountKeyObjectItemInvoke.CreateInstance(itemType, rowTag);
                            CountKeyObjectItemInvoke item1 = new CountKeyObjectItemInvoke(data1);
                            item1.Import(rowsCollection1[rowTag]);
                            e.Datas[index1] = data1;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Handler that vetoes a paste. It cancels only when the clipboard holds row data and
        /// e.Contains reports no data of the collection's item type; pastes without data, and
        /// sheets that are not registered, pass through.
        /// </summary>
        public void CanPasteRow(Object sender, SheetRowDatasAndCancelEventArgs e)
        {
            Sheet sheet = (Sheet)sender;
            if (this.Contains(sheet))
            {
                SheetEditInfo info = this._items[sheet];
                CountKeyCollectionInvoke rowsCollection1 = new CountKeyCollectionInvoke(info.RowsCollection);
                if (e.IsDatas())
                {
                    if (e.Contains(rowsCollection1.ItemType))
                    {
                        return;
                    }
                    e.Cancel = true;
                }

            }
        }

        /// <summary>
        /// Handler that applies a paste row by row. Non-null data updates the row's existing item,
        /// or creates a new one when the row has no Tag, while null data removes the row's item and
        /// clears its Tag.
        /// </summary>
        public void PasteRow(Object sender, SheetRowDatasAndCancelEventArgs e)
        {
            Sheet sheet = (Sheet)sender;
            if (this.Contains(sheet))
            {
                SheetEditInfo info = this._items[sheet];
                CountKeyCollectionInvoke rowsCollection1 = new CountKeyCollectionInvoke(info.RowsCollection);
                // The same type test as CanPasteRow, repeated here so that data of a wrong type is
                // never imported even if the veto was not applied.
                if (!e.IsDatas() || e.Contains(rowsCollection1.ItemType))
                {
                    for(int index1 = 0 ; index1 <= e.Rows.Count - 1 ; index1++)
                    {
                        int sheetRow = e.Rows[index1];
                        Object tagObject = sheet.Rows[sheetRow].Tag;
                        if(e.Datas[index1] != null)
                        {
                            Object childObject = null;
                            if (tagObject == null)
                            {
                                // An untagged row gets a new item added to the collection; its Tag
                                // is set below once the item's key is known.
                                childObject = rowsCollection1.Add();
                            }
                            else
                            {
                                if (info.RowTagType == RowTagTypes.Key)
                                {
                                    childObject = rowsCollection1[(int)tagObject];
                                }
                                else
                                {
                                    childObject = tagObject;
                                }
                            }
                            CountKeyObjectItemInvoke childItem = new CountKeyObjectItemInvoke(childObject);
                            if(tagObject == null)
                            {
                                if(info.RowTagType == RowTagTypes.Key)
                                {
                                    sheet.Rows[sheetRow].Tag = childItem.Key;
                                }
                                else
                                {
                                    sheet.Rows[sheetRow].Tag = childObject;
                                }
                                // The new item is placed right after the item of the nearest
                                // tagged row above this one, so the collection order follows the
                                // sheet order. For example, if that item's IndexOf is 3, the new
                                // item gets index 4; if no tagged row is found above, it gets
                                // index 0.
                                Object upTagObject = ElTabelleTools.GetTagOfUpRowNonNull(sheet, sheetRow - 1);
                                if (upTagObject == null)
                                {
                                    childItem.SetIndex(0);
                                }
                                else
                                {
                                    Object upChildObject = null;
                                    if (info.RowTagType == RowTagTypes.Key)
                                    {
                                        upChildObject = rowsCollection1[(int)upTagObject];
                                    }
                                    else
                                    {
                                        upChildObject = upTagObject;
                                    }
                                    CountKeyObjectItemInvoke upChildItem = new CountKeyObjectItemInvoke(upChildObject);
                                    childItem.SetIndex(upChildItem.IndexOf + 1);
                                }
                            }
                            // Values are imported only after the Tag and index are set, so new and
                            // existing items are filled the same way.
                            childItem.Import(e.Datas[index1]);
                        }
                        else
                        {
                            // A null data entry on a tagged row deletes the linked item, which
                            // mirrors what CopyRow produces for an empty source row.
                            if(tagObject != null)
                            {
                                int rowTag = 0;
                                if (info.RowTagType == RowTagTypes.Key)
                                {
                                    rowTag = (int)tagObject;
                                }
                                else
                                {
                                    CountKeyObjectItemInvoke rowsItem1 = new CountKeyObjectItemInvoke(tagObject);
                                    rowTag = rowsItem1.Key;
                                }
                                if(rowsCollection1.Contains(rowTag))
                                {
                                    rowsCollection1.Remove(rowTag);
                                }
                                sheet.Rows[sheetRow].Tag = null;
                            }
                        }
                    }
                }

            }
        }

        /// <summary>
        /// Handler for row deletion. It visits the deleted rows from last to first, removes each
        /// row's item if its key is still in the collection, and clears the row's Tag.
        /// </summary>
        public void DeleteRow(Object sender, SheetRowsEventArgs e)
        {
            Sheet sheet = (Sheet)sender;
            if (this.Contains(sheet))
            {
                SheetEditInfo info = this._items[sheet];
                CountKeyCollectionInvoke rowsCollection1 = new CountKeyCollectionInvoke(info.RowsCollection);
                for(int index1 = e.Rows.Count - 1; index1 >= 0; index1--)
                {
                    int sheetRow = e.Rows[index1];
                    Object tagObject = sheet.Rows[sheetRow].Tag;
                    if(tagObject != null)
                    {
                        int rowTag = 0;
                        // Here the Tag's runtime type decides between key and object, not
                        // RowTagType as in the other handlers, so an int Tag is read as a key in
                        // either mode.
                        if(tagObject is int)
                        {
                            rowTag = (int)tagObject;
                        }
                        else
                        {
                            CountKeyObjectItemInvoke rowsItem1 = new CountKeyObjectItemInvoke(tagObject);
                            rowTag = rowsItem1.Key;
                        }
                        if(rowsCollection1.Contains(rowTag))
                        {
                            rowsCollection1.Remove(rowTag);
                        }
                        // The Tag is cleared so the row no longer points to the item that was
                        // removed.
                        sheet.Rows[sheetRow].Tag = null;
                    }
                }
            }
        }


    }
}
