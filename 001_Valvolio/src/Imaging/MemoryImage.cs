using System;
using System.Drawing.Text;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;

namespace Valvolio.Imaging
{
    /// <summary>
    /// Only holds the pointer; it never allocates, copies or frees the pixel memory, so its creator
    /// must keep that memory alive and release it.
    /// </summary>
    public class MemoryImage
    {
        private IntPtr m_strImage;
        private int m_strHeight;
        private int m_strWidth;

        public MemoryImage() { }

        /// <summary>
        /// Width and Height stay 0 until set.
        /// </summary>
        public MemoryImage(IntPtr ImageData)
        {
            this.ImageData = ImageData;
        }

        public MemoryImage(IntPtr ImageData, int Width, int Height)
        {
            this.ImageData = ImageData;
            this.Width = Width;
            this.Height = Height;
        }
        public IntPtr ImageData
        {
            get {
                return m_strImage;
            }
            set {
                m_strImage = value;
            }
        }
        public int Height
        {
            get {
                return m_strHeight;
            }
            set {
                m_strHeight = value;
            }
        }

        public int Width
        {
            get {
                return m_strWidth;
            }
            set {
                m_strWidth = value;
            }
        }
    }
}
