namespace Belsara.ElTabelle
{
    /// <summary>
    /// SheetCellClearingEventHandlerイベントのイベントハンドラ
    /// </summary>
    /// <param name="sender"></param>
    /// <param name="e"></param>
    public delegate void SheetCellClearingEventHandler(object sender, SheetCellClearCancelEventArgs e);
}
