namespace Belsara.ElTabelle
{
    /// <summary>
    /// SheetCellPastingEventHandler イベントのイベントハンドラ
    /// </summary>
    /// <param name="sender"></param>
    /// <param name="e"></param>
    public delegate void SheetCellPastingEventHandler(object sender, SheetCellPasteCancelEventArgs e);
}
