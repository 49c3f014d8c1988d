namespace Belsara.ElTabelle
{    
    /// <summary>
    /// 行・行データのイベントの引き渡し用ハンドラー
    /// </summary>
    /// <param name="sender"></param>
    /// <param name="e"></param>
    public delegate void SheetRowCopyingEventHandler(object sender, SheetRowDatasEventArgs e);

    /// <summary>
    /// 行・行データのイベントの引き渡し用ハンドラー
    /// </summary>
    /// <param name="sender"></param>
    /// <param name="e"></param>
    public delegate void SheetRowCopyedEventHandler(object sender, SheetRowsEventArgs e);

    /// <summary>
    /// 行・行キャンセル情報
    /// </summary>
    /// <param name="sender"></param>
    /// <param name="e"></param>
    public delegate void SheetRowInsertingEventHandler(object sender, SheetRowsCancelEventArgs e);

    /// <summary>
    /// 行・行データのイベントの引き渡し用ハンドラー
    /// </summary>
    /// <param name="sender"></param>
    /// <param name="e"></param>
    public delegate void SheetRowInsertedEventHandler(object sender, SheetRowsEventArgs e);

    /// <summary>
    /// 行・行データのイベントの引き渡し用ハンドラー
    /// </summary>
    /// <param name="sender"></param>
    /// <param name="e"></param>
    public delegate void SheetRowDeletingEventHandler(object sender, SheetRowsEventArgs e);

    /// <summary>
    /// 行・行データ・キャンセル情報
    /// </summary>
    /// <param name="sender"></param>
    /// <param name="e"></param>
    public delegate void SheetRowPastingEventHandler(object sender, SheetRowDatasAndCancelEventArgs e);

    /// <summary>
    /// 行・行データのイベントの引き渡し用ハンドラー
    /// </summary>
    /// <param name="sender"></param>
    /// <param name="e"></param>
    public delegate void SheetRowPastedEventHandler(object sender, SheetRowDatasEventArgs e);

    /// <summary>
    /// 行削除確認後イベントデータ「SheetRowQueryDelete」
    /// </summary>
    /// <param name="sender"></param>
    /// <param name="e"></param>
    public delegate void SheetRowQueryDeleteEventHandler(object sender, SheetRowsQueryDeleteEventArgs e);
}
