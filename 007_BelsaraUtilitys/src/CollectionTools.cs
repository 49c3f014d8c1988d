#region Using Directives

using System;
using System.Collections.Generic;

#endregion Using Directives


namespace Belsara.Utilitys
{
  /// <summary>提供處理集合資訊的增強型工具。</summary>
  public static class CollectionTools
  {
    /// <summary>比對兩個簡單陣列的元素是否相同。</summary>
    /// <param name="A">陣列A</param>
    /// <param name="B">陣列B</param>
    /// <returns>
    ///   <c>true</c> 如果比對兩個簡單陣列相同； 否則, <c>false</c>.
    /// </returns>
    public static bool Compare(Array A, Array B)
    {
      bool isSame = false;
      // 開始比較兩個陣列是否具有相同的元素
      if (A.Length == B.Length)
      {
        isSame = true;
        for (int i = 0; i < A.Length; i++)
        {
          // Equals is called on the element of A, so a null element in A throws; element types
          // without value equality are compared by reference.
          if (!A.GetValue(i).Equals(B.GetValue(i)))
          {
            isSame = false;
            break;
          }
        }
      }
      return isSame;
    }
    /// <summary>比對兩個類型泛型集合的元素是否相同。</summary>
    /// <typeparam name="T">類型參數</typeparam>
    /// <param name="A">集合A</param>
    /// <param name="B">集合B</param>
    /// <returns>
    ///   <c>true</c> 如果比對兩個類型泛型集合相同； 否則, <c>false</c>.
    /// </returns>
    public static bool Compare<T>(List<T> A, List<T> B)
    {
      bool isSame = false;
      // 開始比較兩個陣列是否具有相同的元素
      if (A.Count == B.Count)
      {
        isSame = true;
        for (int i = 0; i < A.Count; i++)
        {
          // A null item in A throws here; two lists of different length are always reported as
          // different.
          if (!A[i].Equals(B[i]))
          {
            isSame = false;
            break;
          }
        }
      }
      return isSame;
    }
  }
}
