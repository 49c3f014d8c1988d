#region Using Directives

using System;
using System.Collections.Generic;

#endregion

namespace Belsara.Utilitys
{
  /// <summary>
  /// 提供雙Key值集合管理的類別型態。
  /// </summary>
  /// <typeparam name="TKey1">待Mapping Key1型態</typeparam>
  /// <typeparam name="TKey2">目標Key2型態</typeparam>
  public class KeyToKey<TKey1, TKey2>
  {
    /// <summary>Key將Key1指向Key2。</summary>
    protected Dictionary<TKey1, TKey2> key1s;
    /// <summary>Key將Key2指向Key1。</summary>
    protected Dictionary<TKey2, TKey1> key2s;


    #region Public Function

    /// <summary>初始化 KeyToKey 類別的新執行個體。</summary>
    public KeyToKey()
    {
      // Both dictionaries must stay in step: every pair is stored once in each direction, so Count
      // can read either one.
      this.key1s = new Dictionary<TKey1, TKey2>();
      this.key2s = new Dictionary<TKey2, TKey1>();
    }


    /// <summary>取得現有的Key數量。</summary>
    public int Count
    {
      get { return this.key1s.Count; }
    }
    /// <summary>移除所有的Key。</summary>
    public void Clear()
    {
      this.key1s.Clear();
      this.key2s.Clear();
    }
    /// <summary>判斷Key1的值是否存在。</summary>
    /// <param name="key1">指定Key1的值。</param>
    /// <returns>只有當Key1的值存在於集合中，才會傳回true值，否則傳回false值。</returns>
    public bool ContainsKey1(TKey1 key1)
    {
      return this.key1s.ContainsKey(key1);
    }
    /// <summary>判斷Key2的值是否存在。</summary>
    /// <param name="key2">指定Key2的值。</param>
    /// <returns>只有當Key2的值存在於集合中，才會傳回true值，否則傳回false值。</returns>
    public bool ContainsKey2(TKey2 key2)
    {
      return this.key2s.ContainsKey(key2);
    }
    /// <summary>加入雙Key的集合索引。</summary>
    /// <param name="key1">指定Key1的值。</param>
    /// <param name="key2">指定Key2的值。</param>
    public void Add(TKey1 key1, TKey2 key2)
    {
      // Adding to key1s first means a duplicate key1 throws before anything changes; if key2s then
      // throws, key1s gives the pair back so the two maps stay in step.
      this.key1s.Add(key1, key2);
      try
      {
        this.key2s.Add(key2, key1);
      }
      catch
      {
        this.key1s.Remove(key1);
        throw;
      }
    }
    /// <summary>由Key2的值取得Key1的值。</summary>
    /// <param name="key2">指定Key2的值。</param>
    /// <returns>指定Key2的值所對應的Key1的值。</returns>
    public TKey1 GetKey1(TKey2 key2)
    {
      // Throws KeyNotFoundException when key2 was never added, rather than returning a default.
      return this.key2s[key2];
    }
    /// <summary>依指定Index索引取得Key1的值。</summary>
    /// <param name="index">索引位置。</param>
    /// <returns>指定Index索引的Key1的值。</returns>
    public TKey1 GetKey1At(int index)
    {
      // The keys are copied to a fresh array on every call, so reading every index in a loop costs
      // O(n) per call; the order is the dictionary's enumeration order, not a guaranteed insertion
      // order.
      TKey1[] TKey1Arry = new TKey1[this.key1s.Keys.Count];
      this.key1s.Keys.CopyTo(TKey1Arry, 0);
      return TKey1Arry[index];
    }
    /// <summary>由Key1的值取得Key2的值。</summary>
    /// <param name="key1">指定Key1的值。</param>
    /// <returns>指定Key1的值所對應的Key2的值。</returns>
    public TKey2 GetKey2(TKey1 key1)
    {
      return this.key1s[key1];
    }
    /// <summary>依指定Index索引取得Key2的值。</summary>
    /// <param name="index">索引位置。</param>
    /// <returns>指定Index索引的Key2的值。</returns>
    public TKey2 GetKey2At(int index)
    {
      // Index positions come from key2s on its own, so GetKey2At(i) is not promised to pair with
      // GetKey1At(i).
      TKey2[] TKey2Arry = new TKey2[this.key2s.Keys.Count];
      this.key2s.Keys.CopyTo(TKey2Arry, 0);
      return TKey2Arry[index];
    }


    #endregion Public Function


    #region Public Property

    /// <summary>取得Key1的集合。</summary>
    public Dictionary<TKey1, TKey2>.KeyCollection Key1s
    {
      get { return this.key1s.Keys; }
    }
    /// <summary>取得Key2的集合。</summary>
    public Dictionary<TKey2, TKey1>.KeyCollection Key2s
    {
      get { return this.key2s.Keys; }
    }


    #endregion Public Property
  }
}
