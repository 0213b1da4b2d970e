/*
 * Holds a raw image pointer together with its width and height, as a plain container that does no
 * work on the pixels.
 */
using System;
using System.Drawing.Text;
using System.Drawing.Drawing2D;
using System.Drawing.Imaging;

namespace Valvolio.Imaging
{
    public class MemoryImage
    {
        /// <summary>
        /// Only the address is stored; nothing in this class allocates, copies or releases the
        /// memory it points to.
        /// </summary>
        private IntPtr m_imageData;
        private int m_height;
        private int m_width;

        public MemoryImage() { }

        /// <summary>
        /// Width and Height stay at zero until they are set separately.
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
                return m_imageData;
            }
            set {
                m_imageData = value;
            }
        }
        public int Height
        {
            get {
                return m_height;
            }
            // The setters store values unchecked, so zero or negative sizes are accepted.
            set {
                m_height = value;
            }
        }

        public int Width
        {
            get {
                return m_width;
            }
            set {
                m_width = value;
            }
        }
    }
}
