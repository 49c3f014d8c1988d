/*
 * Round-trips objects through BinaryFormatter and a MemoryStream. Serialize produces the byte
 * form, Deserialize rebuilds an object from it, and DeepClone chains the two to produce a fresh
 * copy of the whole object graph.
 */
#region Using Directives

using System.Runtime.Serialization.Formatters.Binary;
using System.IO;

#endregion

namespace Belsara.Utilitys
{
  /// <summary>提供處理「序列化」架構之增強型工具。</summary>
  public static class SerializeTools
  {
    /// <summary>將物件做序列化並轉換為binary陣列。</summary>
    /// <param name="obj">待序列化之物件。</param>
    /// <returns>傳回byte陣列型態之序列化資訊。</returns>
    public static byte[] Serialize(object obj)
    {
      BinaryFormatter bf = new BinaryFormatter();
      MemoryStream ms = new MemoryStream();

      bf.Serialize(ms, obj);

      // ToArray takes only the bytes written, so the result's length matches the serialized data,
      // not the stream's buffer capacity.
      byte[] objBytes = ms.ToArray();

      ms.Close();
      ms.Dispose();

      return objBytes;
    }
    /// <summary>將序列化資訊做反序列化並傳回物件型態。</summary>
    /// <param name="objectBytes">序列化資訊。</param>
    /// <returns>將序列化資訊還原為原始的object物件。</returns>
    public static object Deserialize(byte[] objectBytes)
    {
      BinaryFormatter bf = new BinaryFormatter();
      MemoryStream ms = new MemoryStream(objectBytes);

      object obj = bf.Deserialize(ms);

      ms.Close();
      ms.Dispose();

      return obj;
    }
    /// <summary>複製一個指定物件的Deep Clone物件。</summary>
    /// <param name="obj">待複製之來源物件。</param>
    /// <returns>將來源物件複製為新的object物件。</returns>
    public static object DeepClone(object obj)
    {
      #region 傳統利用Serialize方式實現

      // Every object reachable from obj must be serializable by BinaryFormatter, or Serialize
      // throws before any copy exists.
      return SerializeTools.Deserialize(SerializeTools.Serialize(obj));

      #endregion
    }
  }
}
