/*
 * Static helpers for an ElTabelle grid: reading and writing checkbox cells stored as 0, 1 or 2,
 * finding rows by their tags, resolving merged blocks, walking to the next or previous editable
 * cell, testing rows and columns for content, pausing redraw, finding row group levels, showing a
 * message box while keeping the sheet's highlight and focus, ordering and measuring ranges, and
 * copying sheets or workbooks through a memory stream. Most cell helpers first resolve a position
 * to the merged block containing it, so a block is treated as one cell judged by its top-left
 * corner. The navigation methods build on IsCellEditEnabled and GetMergeRangeOfPotision, and the
 * tag lookups build on the upward and downward row scans. BeginUpdate and EndUpdate work as a
 * pair, with BeginUpdate's return value passed to EndUpdate.
 */
using System;
using System.Collections.Generic;

using System.Windows.Forms;
using System.Drawing;

using System.IO;

using GrapeCity.Win.ElTabelleSheet;
using GrapeCity.Win.ElTabelleSheet.Editors;

namespace Belsara.ElTabelle
{
    /// <summary>
    /// ElTabelleビジネスツールクラスです。
    /// </summary>
    public static class ElTabelleTools
    {
        #region " ベース処理 - セル関係 " 

        /// <summary>
        /// セル値にチェックボックス値保存状態を取得します。
        /// </summary>
        /// <param name="cell"></param>
        /// <returns></returns>
        public static bool GetCellCheckBoxStatus(Cell cell)
        {
            // The cell value is read as an integer and any nonzero number counts as checked, so
            // the indeterminate code 2 also yields true; a null cell or a null value yields false.
            bool result = false;
            if (cell != null && cell.Value != null)
            {
                if(Belsara.Utilitys.ConvertValue.ToInt(cell.Value.ToString()) == 0)
                {
                    result = false;
                }
                else
                {
                    result = true;
                }
            }

            return result;
        }

        /// <summary>
        /// セル値にチェックボックス状態を返します。
        /// </summary>
        /// <param name="cell">セル</param>
        /// <returns>チェックボックス情報</returns>
        public static CheckState GetCellCheckBoxState(Cell cell)
        {
            CheckState result = CheckState.Unchecked;
            if (cell != null && cell.Value != null)
            {
                // Values follow the same 0/1/2 encoding that SetCellCheckBoxValue(Cell,
                // CheckState) writes.
                int wkCheckType = Belsara.Utilitys.ConvertValue.ToInt(cell.Value.ToString());
                // Only 1 and 2 are mapped; 0 and any other number, such as 3 or -1, leave the
                // result Unchecked.
                switch (wkCheckType)
                {
                    case 1:
                        result = CheckState.Checked;
                        break;

                    case 2:
                        result = CheckState.Indeterminate;
                        break;
                }
            }

            return result;

        }

        /// <summary>
        /// 【チェックボックス用Bool】
        /// </summary>
        /// <param name="cell">セル</param>
        /// <param name="value">チェックボックス真偽値</param>
        public static void SetCellCheckBoxValue(Cell cell, bool value)
        {
            // A null cell is ignored; true is stored as 1 and false as 0, so GetCellCheckBoxStatus
            // and GetCellCheckBoxState read back the same state.
            if (cell != null)
            {
                cell.Value = value == true ? 1 : 0;
            }
        }

        /// <summary>
        /// 【チェックボックス用Int】
        /// </summary>
        /// <param name="cell">セル</param>
        /// <param name="value">値</param>
        public static void SetCellCheckBoxValue(Cell cell, CheckState value)
        {
            //チェックボックス値を代入
            if (cell != null)
            {
                // Checked becomes 1, Indeterminate 2 and anything else 0, the encoding
                // GetCellCheckBoxState decodes, so a state round-trips through the pair.
                switch (value)
                {
                    case CheckState.Checked:
                        cell.Value = 1;
                        break;

                    case CheckState.Indeterminate:
                        cell.Value = 2;
                        break;

                    default:
                        cell.Value = 0;
                        break;
                }
            }
        }

        /// <summary>
        /// 行のタグをクリアします。
        /// </summary>
        public static void ClearRowTags(Sheet sheet)
        {
            // Every row up to MaxRows loses its tag, after which FindRowTag and the up/down tag
            // scans find nothing until tags are set again.
            for (int wkIndex = 0; wkIndex < sheet.MaxRows; wkIndex++)
            {
                sheet.Rows[wkIndex].Tag = null;
            }
        }

        /// <summary>
        /// 型およびObject内容が等しい行タグを取得します。
        /// <br>見つからない場合は-1を返します。</br>
        /// </summary>
        /// <param name="tag">タグ</param>
        /// <returns>行</returns>
        public static int FindRowTag(Sheet sheet, object tag)
        {
            int result = -1;
            for (int wkIndex = 0; wkIndex < sheet.MaxRows; wkIndex++)
            {
                object wkTag = sheet.Rows[wkIndex].Tag;
                // The runtime types must match exactly before Equals is tried, so an int tag 5 is
                // not found when searching for a long 5; the first match counting from row 0 wins.
                if (wkTag != null && wkTag.GetType() == tag.GetType() && wkTag.Equals(tag))
                {
                    result = wkIndex;
                    break;
                }
            }

            return result;
        }

        /// <summary>
        /// 開始行から上の行を検索し、初めてNonNullとなる行を取得します。
        /// </summary>
        /// <remarks>
        /// 見つからない場合は-1を返します。
        /// </remarks>
        /// <param name="sheet">シート</param>
        /// <param name="startRow">検索開始行の1つ下の行番号</param>
        /// <returns></returns>
        public static int GetRowOfUpRowNonNullTag(Sheet sheet, int startRow)
        {
            int result = -1;
            // The search starts at startRow itself and moves up to row 0, so if startRow already
            // has a tag, startRow is returned.
            for (int rowIndex = startRow; rowIndex >= 0; rowIndex--)
            {
                if (sheet.Rows[rowIndex].Tag != null)
                {
                    result = rowIndex;
                    break;
                }
            }

            return result;
        }

        /// <summary>
        /// 開始行から下の行を検索し、初めてNonNullとなる行を取得します。
        /// </summary>
        /// <remarks>
        /// 見つからない場合は-1を返します。
        /// </remarks>
        /// <param name="sheet">シート</param>
        /// <param name="startRow">検索開始行の1つ下の行番号</param>
        /// <returns></returns>
        public static int GetRowOfDownRowNonNullTag(Sheet sheet, int startRow)
        {
            int result = -1;
            // The search includes startRow and runs down to the last row, MaxRows - 1.
            for (int rowIndex = startRow; rowIndex <= sheet.MaxRows - 1; rowIndex++)
            {
                if (sheet.Rows[rowIndex].Tag != null)
                {
                    result = rowIndex;
                    break;
                }
            }

            return result;
        }

        /// <summary>
        /// 開始行から上の行を検索し、初めてNonNullとなる行タグを取得します。
        /// </summary>
        /// <remarks>
        /// 見つからない場合はnullを返します。
        /// </remarks>
        /// <param name="sheet">シート</param>
        /// <param name="startRow">検索開始行の1つ下の行番号</param>
        /// <returns></returns>
        public static object GetTagOfUpRowNonNull(Sheet sheet, int startRow)
        {
            object result = null;
            // The scan is done by GetRowOfUpRowNonNullTag, so startRow is included, and its -1 for
            // no match becomes a null result here.
            int wkIndex = GetRowOfUpRowNonNullTag(sheet, startRow);
            if (wkIndex >= 0)
            {
                result = sheet.Rows[wkIndex].Tag;
            }

            return result;
        }

        /// <summary>
        /// 開始行から下の行を検索し、初めてNonNullとなる行タグを取得します。
        /// </summary>
        /// <remarks>
        /// 見つからない場合はnullを返します。
        /// </remarks>
        /// <param name="sheet">シート</param>
        /// <param name="startRow">検索開始行の1つ下の行番号</param>
        /// <returns></returns>
        public static object GetTagOfDownRowNonNull(Sheet sheet, int startRow)
        {
            object result = null;
            // The scan is done by GetRowOfDownRowNonNullTag, and its -1 for no match becomes a
            // null result here.
            int wkIndex = GetRowOfDownRowNonNullTag(sheet, startRow);
            if (wkIndex >= 0)
            {
                result = sheet.Rows[wkIndex].Tag;
            }

            return result;
        }

        /// <summary>
        /// セルが結合セルなら true、一般セルなら false の値を返します。
        /// </summary>
        /// <param name="detailSheet">対象シート</param>
        /// <param name="position">セル位置</param>
        /// <returns></returns>
        public static bool IsMergeCell(Sheet sheet, Position position)
        {
            return IsMergeCell(sheet, position.Column, position.Row);
        }

        /// <summary>
        /// セルが結合セルなら true、一般セルなら false の値を返します。
        /// </summary>
        /// <param name="detailSheet">対象シート</param>
        /// <param name="col">セル位置(列)</param>
        /// <param name="row">セル位置(行)</param>
        /// <returns></returns>
        public static bool IsMergeCell(Sheet sheet, int col, int row)
        {
            bool result = false;
            Range range = GetMergeRangeOfPotision(sheet, col, row);
            // An unmerged cell gets a one-cell range from GetMergeRangeOfPotision, so a cell
            // counts as merged only when its block spans more than one column or more than one
            // row.
            if (range.ColumnCount > 1 || range.RowCount > 1)
            {
                result = true;
            }

            return result;
        }

        /// <summary>
        /// 結合セルの左上なら true、非結合セルまたは結合セルの左上以外なら false の値を返します。
        /// </summary>
        /// <param name="detailSheet">対象シート</param>
        /// <param name="position">セル位置</param>
        /// <returns></returns>
        public static bool IsMergeCellLeftTop(Sheet sheet, Position position)
        {
            return IsMergeCellLeftTop(sheet, position.Column, position.Row);
        }

        /// <summary>
        /// 結合セルの左上なら true、非結合セルまたは結合セルの左上以外なら false の値を返します。
        /// </summary>
        /// <param name="detailSheet">対象シート</param>
        /// <param name="col">セル位置(列)</param>
        /// <param name="row">セル位置(行)</param>
        /// <returns></returns>
        public static bool IsMergeCellLeftTop(Sheet sheet, int col, int row)
        {
            bool result = false;
            Range range = GetMergeRangeOfPotision(sheet, col, row);
            // For an unmerged cell the fallback range's corner is the cell itself, so this returns
            // true there too; inside a merged block only the top-left cell matches.
            if (range.LeftColumn == col && range.TopRow == row)
            {
                result = true;
            }

            return result;
        }

        /// <summary>
        /// 結合している場合、その範囲を返します。
        /// </summary>
        /// <param name="sheet">対象シート</param>
        /// <param name="position">セル位置</param>
        /// <returns></returns>
        public static Range GetMergeRangeOfPotision(Sheet sheet, Position position)
        {
            return GetMergeRangeOfPotision(sheet, position.Column, position.Row);
        }

        /// <summary>
        /// 結合している場合、その範囲を返します。
        /// </summary>
        /// <param name="sheet">対象シート</param>
        /// <param name="col">セル位置(列)</param>
        /// <param name="row">セル位置(行)</param>
        /// <returns></returns>
        public static Range GetMergeRangeOfPotision(Sheet sheet, int col, int row)
        {
            //結合していない時は元々のセル位置を返す
            Range result = new Range(col, row, col, row);

            //シートに対してのすべての結合ブロックを取得
            Range[] mergeRanges = sheet.GetBlocks(BlocksType.Merge);

            // Every merge block of the sheet is fetched and scanned on each call, and the first
            // block containing the cell is returned; the navigation loops call this once for each
            // cell they visit.
            foreach (Range range in mergeRanges)
            {
                if (range.Contains(col, row))
                {
                    result = range;
                    break;
                }
            }

            return result;
        }

        /// <summary>
        /// 入力可能な次のセル、その次のセル、、、と、順番に次のセルをチェックし、
        /// 入力可能なセルが見付かった場合、そのセルの位置を返します。
        /// 無い場合は開始位置を返します。
        /// </summary>
        /// <remarks>
        /// 非表示列・行チェックも行います。
        /// </remarks>
        /// <param name="sheet"></param>
        /// <param name="startPosition">検索開始位置</param>
        /// <param name="startPositionCheck">開始位置から探すか、もしくは開始位置の次のセルから探すか</param>
        /// <returns></returns>
        public static Position GetNextCellPositionForEditCell(Sheet sheet, Position startPosition, bool startPositionCheck)
        {
            // If nothing editable is found before the search runs past the last row, this initial
            // value, the start position, is returned.
            Position result = startPosition;

            int startCol = startPosition.Column;
            int startRow = startPosition.Row;

            //次のセルの場所を選ぶため、検索開始位置をひとつずらす
            int searchCol = startCol;
            int searchRow = startRow;

            // With startPositionCheck true and the start cell editable and in a visible column and
            // row, the start position itself is returned without searching.
            if (!startPositionCheck ||
                !ElTabelleTools.IsCellEditEnabled(sheet, searchCol, searchRow) ||
                    sheet.Columns[searchCol].Hidden || sheet.Rows[searchRow].Hidden)
            {
                //マージを返す
                Range mergeRange = GetMergeRangeOfPotision(sheet, searchCol, searchRow);
                // Each step moves right by the column count of the block just examined, so a
                // merged block is jumped over as a whole; e.g. from a block spanning columns 2 to
                // 4 the next cell checked is column 5. Running past the last column wraps to
                // column 0 of the next row.
                do
                {
                    //検索開始位置をひとつずらして次をチェック
                    searchCol += mergeRange.ColumnCount;

                    //もし最終列だったら次の行の0列目(左端)を指定する
                    if (searchCol >= sheet.MaxColumns)
                    {
                        searchCol = 0;
                        searchRow++;

                        //次の行が無ければ終了
                        if (searchRow >= sheet.MaxRows)
                        {
                            return result;
                        }
                    }

                    // The loop ends only at a cell that is the top-left of its block, editable,
                    // and in a visible column and row; cells inside a block merged down from a row
                    // above fail the top-left test and are stepped past.
                    mergeRange = GetMergeRangeOfPotision(sheet, searchCol, searchRow);

                } while (searchCol != mergeRange.LeftColumn ||
                        searchRow != mergeRange.TopRow ||
                            !IsCellEditEnabled(sheet, searchCol, searchRow) ||
                                sheet.Columns[searchCol].Hidden || sheet.Rows[searchRow].Hidden);//マージが入力可能かどうかをチェック

                result = new Position(searchCol, searchRow);
            }

            return result;
        }

        /// <summary>
        /// 入力可能な前のセル、その前のセル、、、と、順番に前のセルをチェックし、
        /// 入力可能なセルが見付かった場合、そのセルの位置を返します。
        /// 無い場合は開始位置を返します。
        /// </summary>
        /// <remarks>
        /// 非表示列・行チェックも行います。
        /// </remarks>
        /// <param name="sheet"></param>
        /// <param name="startPosition">検索開始位置</param>
        /// <param name="startPositionCheck">開始位置から探すか、もしくは開始位置の次のセルから探すか</param>
        /// <returns></returns>
        public static Position GetPrevCellPositionForEditCell(Sheet sheet, Position startPosition, bool startPositionCheck)
        {
            Position result = startPosition;

            int startCol = startPosition.Column;
            int startRow = startPosition.Row;

            //前のセルの場所を選ぶため、検索開始位置をひとつずらす
            int searchCol = startCol;
            int searchRow = startRow;

            if (!startPositionCheck ||
                !ElTabelleTools.IsCellEditEnabled(sheet, searchCol, searchRow) ||
                    sheet.Columns[searchCol].Hidden || sheet.Rows[searchRow].Hidden)
            {
                //マージを返す
                Range mergeRange;
                // Unlike the forward search, each step moves back exactly one column whatever the
                // block width; interior cells of a merged block fail the top-left test, so a block
                // is accepted only at its top-left cell. Going before column 0 wraps to the last
                // column of the previous row, and going before row 0 returns the start position.
                do
                {
                    //検索開始位置をひとつずらして前をチェック
                    searchCol--;

                    //もし最先列だったら前の行の最終列(右端)を指定する
                    if (searchCol < 0)
                    {
                        searchCol = sheet.MaxColumns - 1;
                        searchRow--;

                        //前の行が無ければ終了
                        if (searchRow < 0)
                        {
                            return result;
                        }
                    }

                    mergeRange = GetMergeRangeOfPotision(sheet, searchCol, searchRow);

                } while (searchCol != mergeRange.LeftColumn ||
                        searchRow != mergeRange.TopRow ||
                            !IsCellEditEnabled(sheet, searchCol, searchRow) ||
                                sheet.Columns[searchCol].Hidden || sheet.Rows[searchRow].Hidden);//マージが入力可能かどうかをチェック

                result = new Position(searchCol, searchRow);
            }

            return result;
        }

        /// <summary>
        /// 編集可能なセルかどうかを調べます。
        /// <br>マージされている場合は、</br>
        /// <br>マージされている範囲のどこか一つでも編集可能ならtrueを返します。</br>
        /// </summary>
        /// <remarks>
        /// 非表示列・行チェックは行いません。
        /// </remarks>
        /// <param name="sheet"></param>
        /// <param name="position">チェック対象セル位置</param>
        /// <returns></returns>
        public static bool IsCellEditEnabled(Sheet sheet, Position position)
        {
            return IsCellEditEnabled(sheet, position.Column, position.Row);
        }

        /// <summary>
        /// 編集可能なセルかどうかを調べます。
        /// <br>マージされている場合は、</br>
        /// <br>マージされている範囲のどこか一つでも編集可能ならtrueを返します。</br>
        /// </summary>
        /// <remarks>
        /// 非表示列・行チェックは行いません。
        /// </remarks>
        /// <param name="col">チェック対象セル位置(列)</param>
        /// <param name="row">チェック対象セル位置(行)</param>
        /// <returns></returns>
        public static bool IsCellEditEnabled(Sheet sheet, int col, int row)
        {
            bool result = false;

            // A merged block is judged only by its top-left cell: the position is moved there
            // before the checks, whichever cell of the block was passed in.
            Range mergeRange = GetMergeRangeOfPotision(sheet, col, row);
            col = mergeRange.LeftColumn;
            row = mergeRange.TopRow;

            // A sheet with no columns or no rows returns false without indexing any cell.
            if (sheet.MaxColumns >= 1 && sheet.MaxRows >= 1)
            {
                Cell wkCell = sheet[col, row];

                // Editable means the editor is neither a LabelEditor nor an ImageEditor, the cell
                // is not locked and it is enabled; all three must hold.
                if (!(wkCell.Editor is LabelEditor ||
                    wkCell.Editor is ImageEditor) && wkCell.Lock == false && wkCell.Enabled == true)
                {
                    result = true;
                }
            }

            return result;
        }

        /// <summary>
        /// 編集可能なセルかどうかを調べます。
        /// <br>複数の範囲が指定された場合は、いずれか1つの範囲に編集可能セルがあったらtrueを返します。</br>
        /// </summary>
        /// <param name="sheet"></param>
        /// <param name="range">チェック対象セル範囲</param>
        /// <returns></returns>
        public static bool IsCellEditEnabled(Sheet sheet, Range range)
        {
            bool result = false;

            // Cells are checked row by row within the inclusive bounds, and the first editable
            // cell ends both loops; the inner break alone would only leave the column loop.
            for (int wkRow = range.TopRow; wkRow <= range.BottomRow; wkRow++)
            {
                for (int wkCol = range.LeftColumn; wkCol <= range.RightColumn; wkCol++)
                {
                    if (IsCellEditEnabled(sheet, wkCol, wkRow))
                    {
                        result = true;
                        break;
                    }
                }

                if (result)
                {
                    break;
                }
            }

            return result;
        }

        /// <summary>
        /// 編集可能なセルかどうかを調べます。
        /// <br>複数の範囲が指定された場合は、いずれか1つの範囲に編集可能セルがあったらtrueを返します。</br>
        /// </summary>
        /// <param name="sheet"></param>
        /// <param name="ranges">チェック対象セル範囲</param>
        /// <returns></returns>
        public static bool IsCellEditEnabled(Sheet sheet, Range[] ranges)
        {
            bool result = false;

            // Ranges are tried in order and the first one holding an editable cell ends the
            // search; an empty array returns false.
            for (int wkIndex = 0; wkIndex < ranges.Length; wkIndex++)
            {
                if (IsCellEditEnabled(sheet, ranges[wkIndex]))
                {
                    result = true;
                    break;
                }
            }

            return result;
        }
        #endregion

        #region " ベース処理 - 行データ関係 "

        /// <summary>
        /// 指定された行にデータがあれば、trueを返します。
        /// <br>行タグがあるか、行指定セルに値があればデータありとして扱います。</br>
        /// </summary>
        /// <param name="row">行番号</param>
        /// <returns></returns>
        public static bool IsRowData(Sheet sheet, int row)
        {
            // A row tag alone counts as data even if every cell is empty; otherwise the first cell
            // with non-empty Text does, so a cell holding only a space still counts.
            bool result = sheet.Rows[row].Tag != null;
            if (!result)
            {
                for (int wkCol = 0; wkCol < sheet.MaxColumns; wkCol++)
                {
                    if (sheet[wkCol, row].Text.Length != 0)
                    {
                        result = true;
                        break;
                    }
                }
            }

            return result;
        }

        /// <summary>
        /// 指定された開始行から終了行までの範囲でデータのある行が一つでもあれば、trueを返します。
        /// </summary>
        /// <param name="detailSheet"></param>
        /// <param name="startRow"></param>
        /// <param name="endRow"></param>
        /// <returns></returns>
        public static bool IsRowDatas(Sheet sheet, int startRow, int endRow)
        {
            bool result = false;

            // Both ends are inclusive; a startRow greater than endRow checks nothing and returns
            // false.
            for (int wkRow = startRow; wkRow <= endRow; wkRow++)
            {
                if (IsRowData(sheet, wkRow))
                {
                    result = true;
                    break;
                }
            }

            return result;
        }
        #endregion

        #region " ベース処理 - 列データ関係 "

        /// <summary>
        /// 指定された列にデータがあれば、trueを返します。
        /// <br>列タグがあるか、列指定セルに値があればデータありとして扱います。</br>
        /// </summary>
        /// <param name="detailSheet"></param>
        /// <param name="col"></param>
        /// <returns></returns>
        public static bool IsColData(Sheet sheet, int col)
        {
            // The rule of IsRowData applied to a column: a column tag, or any cell in that column
            // with non-empty Text.
            bool result = sheet.Columns[col].Tag != null;
            if (!result)
            {
                for (int wkRow = 0; wkRow < sheet.MaxRows; wkRow++)
                {
                    if (sheet[col, wkRow].Text.Length != 0)
                    {
                        result = true;
                        break;
                    }
                }
            }

            return result;
        }

        /// <summary>
        /// 指定された開始列から終了列までの範囲でデータのある列が一つでもあれば、trueを返します。
        /// </summary>
        /// <param name="detailSheet"></param>
        /// <param name="startCol"></param>
        /// <param name="endCol"></param>
        /// <returns></returns>
        public static bool IsColDatas(Sheet sheet, int startCol, int endCol)
        {
            bool result = false;

            // Both ends are inclusive; a startCol greater than endCol checks nothing and returns
            // false.
            for (int wkCol = startCol; wkCol <= endCol; wkCol++)
            {
                if (IsColData(sheet, wkCol))
                {
                    result = true;
                    break;
                }
            }

            return result;
        }
        #endregion

        #region " ベース処理 - シートの画面反映処理関係 " 

        /// <summary>
        /// シートの画面反映を一時停止しtrue(俺がやった)を返します。
        /// <br>すでに一時停止していた場合はfalse(俺がやったのじゃない)を返します。</br>
        /// </summary>
        /// <remarks>
        /// 返値は、画面反映を解除(EndUpdate)するタイミングの補助として使用します。
        /// </remarks>
        /// <param name="sheet"></param>
        /// <returns></returns>
        public static bool BeginUpdate(Sheet sheet)
        {
            bool result = false;
            // Only the caller that actually switched Redraw off gets true. With nested calls the
            // outer BeginUpdate returns true and the inner one false, so the inner EndUpdate does
            // nothing and drawing resumes only at the outer EndUpdate.
            if (sheet.Redraw)
            {
                sheet.Redraw = false;
                result = true;
            }

            return result;
        }

        /// <summary>
        /// シートの画面反映の一時停止を解除します。
        /// </summary>
        /// <remarks>
        /// ここで一時停止されていたらの条件は、引数を補助的に使用しても使用しなくてもどちらでもいいと考えます。
        /// CAの場合はすこし微妙かも?ですが。
        /// </remarks>
        /// <param name="beginUpdateStatus">一時停止前の状態(BeginUpdateの返し値を使用)</param>
        public static void EndUpdate(Sheet sheet, bool beginUpdateStatus)
        {
            // Redraw is turned back on only when the paired BeginUpdate returned true and drawing
            // is still off; passing false leaves the sheet as it is.
            if (beginUpdateStatus && !sheet.Redraw)
            {
                sheet.Redraw = true;
            }
        }

        #endregion

        #region " ベース処理 - 行グループ関係 " 

        /// <summary>
        /// 行グループ階層を返します。
        /// </summary>
        /// <param name="detailSheet"></param>
        /// <param name="row"></param>
        /// <returns></returns>
        public static int GetRowGroupLevel(Sheet sheet, int row)
        {
            int result = 0;

            // Levels are checked from 1 upward and the first level with a group covering the row
            // is returned; 0 means the row belongs to no group. Setting wkLevel to GroupLevels
            // before the break lets the loop's increment end the outer loop as well.
            for (int wkLevel = 1; wkLevel <= sheet.Rows.GroupLevels; wkLevel++)
            {
                List<GroupInfo> groupInfo = sheet.Rows.GetGroupInfo(wkLevel);
                foreach (GroupInfo groupItem in groupInfo)
                {
                    if (row >= groupItem.Start && row <= groupItem.End)
                    {
                        result = wkLevel;
                        wkLevel = sheet.Rows.GroupLevels;
                        break;
                    }
                }
            }

            return result;
        }
        #endregion

        #region " ベース処理 - メッセージ応答処理 " 

        /// <summary>
        /// メッセージを表示します。
        /// </summary>
        /// <param name="text">メッセージ</param>
        /// <param name="buttons">メッセージボックスボタン</param>
        /// <param name="icon">メッセージボックスアイコン</param>
        /// <returns></returns>
        public static DialogResult ShowMessage(Sheet sheet, string text, MessageBoxButtons buttons, MessageBoxIcon icon)
        {
            //メッセージ表示後に色が戻ってしまうので、戻らないように保持
            bool keepHighlighted = sheet.KeepHighlighted;
            // The caller's KeepHighlighted setting is restored afterwards only if it was off, so a
            // sheet that already kept its highlight is left unchanged.
            if (!keepHighlighted)
            {
                sheet.KeepHighlighted = true;
            }

            //メッセージを表示する
            DialogResult result = System.Windows.Forms.MessageBox.Show(text, Application.ProductName, buttons, icon);

            //メッセージ表示後にEnterキー押下イベントが効かなくなってしまうので、強制的にフォーカスを戻す
            sheet.Select();

            //keepHighlightedを戻す
            if (!keepHighlighted)
            {
                sheet.KeepHighlighted = false;
            }

            return result;
        } 
        #endregion

        /// <summary>
        /// 指定された範囲を行のTop番号が大きい順で比較します。
        /// </summary>
        /// <remarks>
        /// このメソッドは、Comperator デリゲートとして使用できます。
        /// </remarks>
        /// <param name="range1">比較するオブジェクト</param>
        /// <param name="range2">比較するオブジェクト</param>
        /// <returns></returns>
        public static int CompareRangeRowDescending(Range range1, Range range2)
        {
            // Subtracting the first top row from the second puts larger top rows first; e.g. tops
            // 3 and 7 give 7 - 3 = 4, placing the range at row 7 before the one at row 3. The
            // signature fits Comparison<Range> for List<Range>.Sort.
            return range2.TopRow - range1.TopRow;
        }

        /// <summary>
        /// 指定された範囲のサイズを返します。
        /// </summary>
        /// <param name="sheet">シート</param>
        /// <param name="range">範囲</param>
        /// <returns></returns>
        public static Size GetRangeSize(Sheet sheet, Range range)
        {
            // This overload sums every column and row in the range, hidden ones included.
            return GetRangeSize(sheet, range, false);
        }

        /// <summary>
        /// 指定された範囲のサイズを返します。
        /// </summary>
        /// <param name="sheet">シート</param>
        /// <param name="range">範囲</param>
        /// <param name="isHiddenState">列・行情報のHidden状態を反映するならtrue</param>
        /// <returns></returns>
        public static Size GetRangeSize(Sheet sheet, Range range, bool isHiddenState)
        {
            int width = 0;
            int height = 0;

            // Column widths from LeftColumn to RightColumn and row heights from TopRow to
            // BottomRow are summed separately; with isHiddenState true, hidden columns and rows
            // add nothing, so a fully hidden range measures 0 by 0.
            for (int col = range.LeftColumn; col <= range.RightColumn; col++)
            {
                if (!isHiddenState || !sheet.Columns[col].Hidden)
                {
                    width += sheet.Columns[col].Width;
                }
            }

            for (int row = range.TopRow; row <= range.BottomRow; row++)
            {
                if (!isHiddenState || !sheet.Rows[row].Hidden)
                {
                    height += sheet.Rows[row].Height;
                }
            }

            return new Size(width, height);
        }

        /// <summary>
        /// シートをコピーします。
        /// </summary>
        /// <param name="sourceSheet">コピー元シート</param>
        /// <param name="destSheet">コピー先シート</param>
        public static Exception CopySheet(Sheet sourceSheet, Sheet destSheet)
        {
            // The source is written with Save into a memory stream and read back with Load into
            // the destination; any exception is caught and returned rather than thrown, so null
            // means the copy succeeded.
            Exception exception = null;

            using (MemoryStream memStream = new MemoryStream())
            {
                try
                {
                    sourceSheet.Save(memStream);
                    // The stream is rewound after Save, otherwise Load would start reading at the
                    // end of the written data.
                    memStream.Position = 0;
                    destSheet.Load(memStream);
                }
                catch (Exception ex)
                {
                    exception = ex;
                }
            }

            return exception;
        }

        /// <summary>
        /// クローンシートを作成します。
        /// </summary>
        /// <param name="sourceSheet"></param>
        /// <returns></returns>
        public static Sheet CloneSheet(Sheet sourceSheet)
        {
            // The clone starts as a default new Sheet and receives all of its content through
            // CopySheet.
            Sheet destSheet = new Sheet();
            // A failed copy is thrown, so no blank sheet comes back as a clone.
            Exception exception = ElTabelleTools.CopySheet(sourceSheet, destSheet);
            if (exception != null)
            {
                throw exception;
            }

            return destSheet;
        }

        /// <summary>
        /// ワークブックをコピーします。
        /// </summary>
        /// <param name="sourceWorkBook">コピー元ワークブック</param>
        /// <param name="destWorkBook">コピー先ワークブック</param>
        public static Exception CopyWorkBook(WorkBook sourceWorkBook, WorkBook destWorkBook)
        {
            // The save, rewind and load pattern of CopySheet applied to a whole workbook; null
            // means success and any exception is returned instead of thrown.
            Exception exception = null;

            using (MemoryStream memStream = new MemoryStream())
            {
                try
                {
                    sourceWorkBook.Save(memStream);
                    memStream.Position = 0;
                    destWorkBook.Load(memStream);
                }
                catch (Exception ex)
                {
                    exception = ex;
                }
            }

            return exception;
        }

        /// <summary>
        /// 2 つの範囲のソートの順序を確認します。
        /// </summary>
        /// <param name="x">比較対象</param>
        /// <param name="y">比較対象</param>
        /// <returns></returns>
        public static int CompareRange(Range x, Range y)
        {
            int result = 0;

            // Orders ascending by TopRow and, for equal top rows, by RowCount, fewer rows first;
            // ranges with the same top row and row count compare equal whatever their columns.
            // E.g. x at top 2 with 3 rows against y at top 2 with 5 rows gives -1.
            if (x.TopRow < y.TopRow)
            {
                result = -1;
            }
            else if (x.TopRow > y.TopRow)
            {
                result = 1;
            }
            else if (x.TopRow == y.TopRow)
            {
                if (x.RowCount < y.RowCount)
                {
                    result = -1;
                }
                else if (x.RowCount > y.RowCount)
                {
                    result = 1;
                }
            }

            return result;
        }

        /// <summary>
        /// 選択状態の行リストを返します。
        /// </summary>
        /// <param name="sheet">対象シート</param>
        /// <returns>選択行リスト</returns>
        public static List<int> GetSelectedRowList(Sheet sheet)
        {
            List<int> result = new List<int>();

            // Rows are checked from 0 to MaxRows - 1, so the list is in ascending row order and is
            // empty when no row is selected.
            for (int wkIndex = 0; wkIndex < sheet.MaxRows; wkIndex++)
            {
                if (sheet.Rows[wkIndex].Selected == true)
                {
                    result.Add(wkIndex);
                }
            }

            return result;
        }


    }
}
