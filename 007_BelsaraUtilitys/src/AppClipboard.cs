/*
 * Wraps the Windows Forms clipboard so the application can place optional plain text together with
 * its own payload and a descriptor struct that records the operation kind, the sheet data kind and
 * the payload's runtime type. Writers go through SetData, and SetText calls it with no payload.
 * Readers first fetch the descriptor through GetDataInfo, and GetData then uses the descriptor's
 * DataType as the format key to pull out the payload. The class keeps no state of its own, so
 * every read queries the clipboard again. Read failures are swallowed and give defaults, while a
 * write failure shows a warning box.
 */
using System;
using System.Windows.Forms;

namespace Belsara.Utilitys
{
    /// <summary>
    /// アプリケーションのクリップボード用ラッパークラス
    /// </summary>
    public class AppClipboard
    {
        /// <summary>
        /// クリップボード内にアプリ用のデータがあるかどうか。
        /// </summary>
        /// <returns>クリップボード内にアプリ用のデータがあるかどうか</returns>
        public static bool ContainsData()
        {
            Boolean ret = false;
            AppClipboardDataInfo dataInfo;
            // Both conditions are needed because SetText stores a descriptor whose DataType is
            // null, so a text-only copy made through this class reports false here.
            if (GetDataInfo(out dataInfo) && dataInfo.DataType != null)
            {
                ret = true;
            }
            return ret;
        }
        /// <summary>
        /// 情報データの取得
        /// </summary>
        /// <param name="dataInfo">情報データ</param>
        /// <returns>情報データを取得できたかどうか</returns>
        protected static bool GetDataInfo(out AppClipboardDataInfo dataInfo)
        {
            Boolean ret = false;
            // A default struct is assigned first so the out parameter is set on every path. On
            // failure callers see WorkType Copy, SheetDataType Text and a null DataType, because
            // Copy and Text are the zero members of their enums.
            dataInfo = new AppClipboardDataInfo();

            // The descriptor is looked up by its own type, which matches the way
            // DataObject.SetData(object) in SetData stores it under the object's type name.
            IDataObject dataObject = Clipboard.GetDataObject();//現在のデータオブジェクトの取得
            //アプリケーション用のデータ形式
            if (dataObject != null && dataObject.GetDataPresent(typeof(AppClipboardDataInfo)))
            {
                //アプリケーション用のデータをデータオブジェクトから取得
                try
                {
                    // Any exception while reading the descriptor, such as a failed
                    // deserialization, is swallowed, so ret stays false and dataInfo keeps its
                    // default values.
                    dataInfo = (AppClipboardDataInfo)dataObject.GetData(typeof(AppClipboardDataInfo));
                    ret = true;
                }
                catch
                {

                }
            }
            return ret;
        }
        /// <summary>
        /// 文字列が含まれるかどうか
        /// </summary>
        /// <returns>文字列が含まれるかどうか</returns>
        public static bool ContainsText()
        {
            Boolean ret = false;
            // An empty string counts as no text, so this returns true only for text of length 1 or
            // more.
            if (Clipboard.ContainsText() && Clipboard.GetText().Length > 0)
            {
                ret = true;
            }
            return ret;
        }
        /// <summary>
        /// 指定したデータを含むか
        /// </summary>
        /// <param name="dataType">データタイプ</param>
        /// <returns>指定したデータを含むか</returns>
        public static bool Contains(Type dataType)
        {
            Boolean ret = false;
            // The check goes through GetData, so only a payload stored by SetData counts. The
            // types are compared exactly, so an instance of a subclass of dataType returns false.
            Object data = GetData();
            if (data != null && data.GetType() == dataType)
            {
                ret = true;
            }
            return ret;
        }
        /// <summary>
        /// テキストの取得
        /// </summary>
        /// <returns>テキスト</returns>
        public static string GetText()
        {
            // Any plain text is returned, whether or not this class wrote it.
            return Clipboard.GetText();
        }
        /// <summary>
        /// 取得 クリップボード内のデータ
        /// </summary>
        /// <returns>クリップボード内のデータ</returns>
        public static object GetData()
        {
            object data = null;
            AppClipboardDataInfo dataInfo;
            if (GetDataInfo(out dataInfo) && dataInfo.DataType != null)
            {
                // The data object is fetched again, and the payload is read under the same type
                // key that SetData(data) stored it with.
                IDataObject dataObject = Clipboard.GetDataObject();//現在のデータオブジェクトの取得
                try
                {
                    //アプリケーション用のデータをデータオブジェクトから取得
                    data = dataObject.GetData(dataInfo.DataType);
                }
                catch
                {

                }
            }
            return data;
        }
        /// <summary>
        /// データ種類の取得
        /// </summary>
        /// <returns>データ種類</returns>
        public static Type DataType
        {
            get
            {
                Type ret = null;

                AppClipboardDataInfo dataInfo;
                if (GetDataInfo(out dataInfo))
                {
                    // This can be null even after a successful read, when the descriptor came from
                    // SetText.
                    ret = dataInfo.DataType;
                }
                return ret;
            }
        }
        /// <summary>
        /// 処理の種別の取得
        /// </summary>
        /// <returns>処理の種別</returns>
        public static AppClipboardWorkTypes WorkType
        {
            get
            {
                // When no descriptor is present the result is still Copy, so a caller cannot tell
                // an absent descriptor from a real copy; ContainsData can tell them apart.
                AppClipboardWorkTypes ret = AppClipboardWorkTypes.Copy;

                AppClipboardDataInfo dataInfo;
                if (GetDataInfo(out dataInfo))
                {
                    ret = dataInfo.WorkType;
                }

                return ret;
            }
        }
        /// <summary>
        /// シートデータ種類の取得
        /// </summary>
        /// <returns>シートデータ種類</returns>
        public static AppClipboardSheetDataTypes SheetDataType
        {
            get
            {
                // Text is also the result when no descriptor is present.
                AppClipboardSheetDataTypes ret = AppClipboardSheetDataTypes.Text;

                AppClipboardDataInfo dataInfo;
                if (GetDataInfo(out dataInfo))
                {
                    ret = dataInfo.SheetDataType;
                }

                return ret;
            }
        }
        /// <summary>
        /// テキストの設定
        /// </summary>
        /// <param name="workType">作業種別</param>
        /// <param name="sheetDataType">シートデータ種別</param>
        /// <param name="text">テキスト</param>
        public static void SetText(AppClipboardWorkTypes workType, AppClipboardSheetDataTypes sheetDataType, string text)
        {
            // With a null payload the descriptor's DataType stays null, so ContainsData and
            // GetData report nothing while GetText still returns the text.
            SetData(workType, sheetDataType, text, null);
        }
        /// <summary>
        /// データの設定
        /// </summary>
        /// <param name="workType">作業種別</param>
        /// <param name="sheetDataType">シートデータ種別</param>
        /// <param name="text">テキスト</param>
        /// <param name="data">データ</param>
        public static void SetData(AppClipboardWorkTypes workType, AppClipboardSheetDataTypes sheetDataType, string text, Object data)
        {
            // DataType starts as null and is filled in below only when a payload is given.
            AppClipboardDataInfo dataInfo = new AppClipboardDataInfo(workType, sheetDataType, null);

            DataObject dataObject = new DataObject();
            // Plain text is stored when given, so other applications can paste it; a null text is
            // left out.
            if (text != null)
            {
                dataObject.SetData(text);//プレーンテキスト
            }

            if (data != null)
            {
                // DataType must be set before the descriptor is stored, because passing the struct
                // boxes a copy, so a later change would not reach the clipboard.
                dataInfo.DataType = data.GetType();//アプリケーションのデータ種類をセット
                dataObject.SetData(dataInfo);//アプリケーション用の情報
                dataObject.SetData(data);//アプリケーションのデータ
            }
            else
            {
                dataObject.SetData(dataInfo);//アプリケーション用の情報
            }

            //クリップボードにデータを設定
            Boolean successed = false;
            try
            {
                // Passing true keeps the data on the clipboard after the application exits.
                Clipboard.SetDataObject(dataObject, true);
                successed = true;
            }
            catch
            {
                successed = false;
            }
            if (!successed)
            {
                //クリップボードの操作に失敗
                String msg = "クリップボードにデータを設定できませんでした。" + Environment.NewLine + "作業を再度行ってください。";
                // The user is warned once, with no retry. The caller is not told about the failure
                // because the method returns nothing.
                MessageBox.Show(msg, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning);
            }
        }
    }
    /// <summary>
    /// AppClipboardで保持するデータの情報用構造体
    /// </summary>
    [Serializable()]
    public struct AppClipboardDataInfo
    {
        public AppClipboardWorkTypes WorkType;//処理の種別
        public AppClipboardSheetDataTypes SheetDataType;//シートデータ種別
        /// <summary>
        /// This field records the payload's type and also serves as the format key that GetData
        /// uses to fetch it.
        /// </summary>
        public Type DataType;//データの種類

        /// <summary>
        /// コンストラクタ
        /// </summary>
        /// <param name="workType">処理の種別</param>
        /// <param name="sheetDataType">シートデータ種別</param>
        /// <param name="dataType">データの種類</param>
        public AppClipboardDataInfo(AppClipboardWorkTypes workType, AppClipboardSheetDataTypes sheetDataType, Type dataType)
        {
            WorkType = workType;
            SheetDataType = sheetDataType;
            DataType = dataType;
        }
    }
    /// <summary>
    /// AppClipboardでの貼り付け処理の作業種別
    /// </summary>
    public enum AppClipboardWorkTypes
    {
        Copy,
        Cut,
        /// <summary>
        /// CutCopy is an alias with the same value as Cut, which is 1, so the two cannot be told
        /// apart.
        /// </summary>
        CutCopy = Cut
    }
    /// <summary>
    /// AppClipboardでのデータの種別
    /// </summary>
    public enum AppClipboardSheetDataTypes
    {
        Text,
        Row,
        Col,
        /// <summary>
        /// These aliases share values: Cell and Text are 0, String and Row are 1, and Column and
        /// Col are 2.
        /// </summary>
        Cell = Text,
        String = Row,
        Column = Col
    }
}
