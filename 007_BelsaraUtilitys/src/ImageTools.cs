/*
 * Provides static image helpers. One composites an image over a solid background colour while
 * keeping fully transparent pixels transparent. The others load and save image files through an
 * in-memory buffer, so the file is not held open while the image is in use. Loading and saving
 * swallow exceptions and signal failure with null or false.
 */
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;

namespace Belsara.Utilitys
{
    /// <summary>
    /// 画像を簡単に扱うためのクラス
    /// </summary>
    public static class ImageTools
    {
        /// <summary>
        /// 背景に指定した色を合成した画像を取得する
        /// </summary>
        /// <param name="drawImage">背景に合成する画像</param>
        /// <param name="backgroundColor">背景にする色（透過色は指定しません）</param>
        /// <returns>背景に指定した色を合成した画像</returns>
        public static Image GetSynthesizeImage(Image drawImage, Color backgroundColor)
        {
            Image ret = null;
            // Only Bitmap sources are composited. Any other Image, such as a metafile, falls to
            // the else branch and comes back as the same instance, unchanged.
            Bitmap srcBitmap = drawImage as Bitmap;

            if (srcBitmap != null)
            {
                Bitmap newBitmap = new Bitmap(srcBitmap.Width, srcBitmap.Height);

                //指定した背景色で塗りつぶす
                using (Graphics g = Graphics.FromImage(newBitmap))
                {
                    // DrawImage alpha-blends the source over the cleared colour, so a pixel with
                    // alpha 128 comes out as roughly half source colour and half background
                    // colour.
                    g.Clear(backgroundColor);
                    g.DrawImage(srcBitmap, 0, 0, srcBitmap.Width, srcBitmap.Height);
                }

                //透過部に透明をセット
                for (Int32 i = 0; i <= srcBitmap.Height - 1; i++)
                {
                    for (Int32 j = 0; j <= srcBitmap.Width - 1; j++)
                    {
                        Color srcPx = srcBitmap.GetPixel(j, i);
                        // Only pixels with alpha exactly 0 are reset to Color.Empty, whose ARGB
                        // value is 0 and so fully transparent. Pixels with alpha from 1 to 255
                        // keep their blended colour. The loop makes one GetPixel call per pixel,
                        // which is Width times Height calls.
                        if (srcPx.A == 0)
                        {
                            //透過部は透明処理
                            newBitmap.SetPixel(j, i, Color.Empty);
                        }
                    }
                }

                // The new bitmap belongs to the caller, and the source image is not disposed.
                ret = newBitmap;
            }
            else
            {
                ret = drawImage;
            }

            return ret;
        }
        /// <summary>
        /// 指定したパスから画像ファイルを開く
        /// 指定したパスのファイルが存在しない場合は null を返す
        /// </summary>
        /// <param name="filePath">画像ファイルのフルパス</param>
        /// <returns>指定したパスから取得した Image</returns>
        public static Image LoadFile(string filePath)
        {
            Image image = null;
            MemoryStream ms = null;

            try
            {
                // Reading all bytes first releases the file before decoding. A missing file, an
                // unreadable file or undecodable data throws, the exception is swallowed, and the
                // method returns null.
                Byte[] loadByte = File.ReadAllBytes(filePath);

                ms = new MemoryStream(loadByte);
                image = Image.FromStream(ms);
            }
            catch
            {

            }
            finally
            {
                // The stream is closed only when no Image was created, because the Image built
                // from it may still read from it later.
                if (ms != null && image == null)
                {
                    ms.Close();
                    ms.Dispose();
                    ms = null;
                }
            }

            return image;
        }
        /// <summary>
        /// 画像を指定したパスにファイルとして保存する
        /// </summary>
        /// <param name="image">ファイルに保存する Image</param>
        /// <param name="filePath">出力先ファイルのパス</param>
        /// <param name="format">出力形式</param>
        /// <returns>保存に成功したかどうか</returns>
        public static Boolean SaveFile(Image image, string filePath, ImageFormat format)
        {
            Boolean ret = true;
            MemoryStream ms = null;

            try
            {
                //画像を指定した形式でバッファへ格納する
                ms = new MemoryStream();
                // The image is encoded into memory first, so an encoding failure happens before
                // the file is touched.
                image.Save(ms, format);

                //バッファのデータを書き込む
                File.WriteAllBytes(filePath, ms.ToArray());
            }
            catch
            {
                // Any exception from encoding or writing makes the method return false.
                ret = false;
            }
            finally
            {
                if (ms != null)
                {
                    ms.Close();
                    ms.Dispose();
                    ms = null;
                }
            }
            return ret;
        }
    }
}
