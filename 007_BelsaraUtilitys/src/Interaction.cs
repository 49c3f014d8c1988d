#region Using Directives

using System;
using System.Windows.Forms;

using Belsara.Utilitys;

#endregion

namespace Belsara.Utilitys
{
  /// <summary>
  /// 提供與作業系統互動提供服務。
  /// </summary>
  public class Interaction
  {
    /// <summary>顯示輸入提示框，等待使用者輸入一個字串或者按一下 [確定] 或 [取消]。</summary>
    /// <param name="promte">必要的，為 System.String 表示式，這是在對話方塊上顯示為訊息的字串。</param>
    /// <param name="title">必要的，為 System.String 表示式，這個字串顯示於對話方塊的標題列。</param>
    /// <param name="defaultResponse">必要的，為 System.String 表示式，當沒有提供輸入時，這是要顯示的字串。</param>
    /// <param name="xPos">選擇性的，為 Object 表示式，這是在對話方塊框的左邊緣與螢幕左邊緣的水平距離。如果 xPos 未指定，則水平放置對話方塊框。</param>
    /// <param name="yPos">選擇性的，為 Object 表示式，這是在對話方塊框的上邊緣與螢幕上邊緣的垂直距離。如果 yPos 未指定，則垂直放置對話方塊框約在螢幕距離一個三分之一處。</param>
    /// <returns>回傳字串，內容為使用者於輸入框輸入之字串。</returns>
    public static string InputBox(string promte, string title, string defaultResponse,
                                  int xPos, int yPos)
    {
      // 建立表單物件
      InputBoxForm form = new InputBoxForm();

      // 將傳入參數帶入表單物件內
      form.Prompt = promte;
      // A negative xPos or yPos leaves the form at its own default position, so pass -1 to keep
      // that placement.
      form.Text = title;
      form.Response = defaultResponse;

      #region 驗證傳入參數是否有無指定位置並產生輸出

      // 驗證傳入參數是否有無指定位置
      if (xPos >= 0) { form.Left = xPos; }
      if (yPos >= 0) { form.Top = yPos; }

      // 定義預設回應並產生輸入框
      string response = "";
      // Any result other than OK, including closing the window, returns an empty string, which
      // cannot be told apart from an OK with an empty entry.
      if (form.ShowDialog() == DialogResult.OK)
      {
        // 若使用者輸入內容並按下確定即傳回使用者輸入內容
        response = form.Response;
      }

      #endregion 驗證傳入參數是否有無指定位置並產生輸出

      // 回傳回應
      return response;
    }
    /// <summary>Sets the foreground application.</summary>
    /// <returns>Form.</returns>
    public static Form SetForegroundApplication()
    {
      // Returns null when no open form can take focus; only the first focusable form in OpenForms
      // order is activated.
      Form returnForm = null;
      // 1.Loop Application Form Collection
      foreach (Form form in Application.OpenForms)
      {
        // 2.判斷是否可以得到Focus
        if (form.CanFocus)
        {
          // 3.將Form拉到最上層且Active
          form.Activate();
          returnForm = form;
          break;
        }
      }
      return returnForm;
    }
    /// <summary>取得程式的執行位元。</summary>
    /// <returns>Int32.</returns>
    public static Int32 GetRuntimeBit()
    {
      // SizeOf(IntPtr.Zero) is 4 in a 32-bit process and 8 in a 64-bit one, so this returns 32 or
      // 64.
      Int32 bit = System.Runtime.InteropServices.Marshal.SizeOf(IntPtr.Zero);
      return bit * 8;
    }
  }
}
