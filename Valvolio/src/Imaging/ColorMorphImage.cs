/*
 * Recolors rectangular zones of a 32-bit image by shifting the hue and saturation of matching
 * pixels while keeping their brightness. The constructor fills RGB-to-HSB and HSB-to-RGB lookup
 * tables. GetResultImage copies the source into ImageRegion bands, processImageRegion rewrites
 * each band's bytes in place, and the bands are then copied into a copy of the source. With worker
 * threads the bands run in parallel and the threads persist between calls. Each thread spins until
 * SetImage sets its region's inThread flag and clears the flag when finished; Dispose stops the
 * threads.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Threading;
using System.Drawing.Imaging;
using System.Runtime.InteropServices;
using System.Diagnostics;

namespace Valvolio.Imaging 
{
    public class ColorMorphImage
    {
        private int nThreads;

        private Bitmap resultImage;
        private Bitmap srcImage;
        private HSB[, ,] rgbToHsbMap;                 //Stores 1-to-1 RGB-to-target conversion map
        private Color[, ,] hsbToRgbMap;
        private Thread[] threads = null;
        private ImageRegion[] threadRegions = null;
        public long ticks;

        private enum METHOD
        {
            ON_THE_FLY, HASH_TABLE, COLOR_MAP
        }
        /// <summary>
        /// Chooses between table lookups and per-pixel Color conversions in processImageRegion. It
        /// is initialized to COLOR_MAP, so the constructor builds both tables.
        /// </summary>
        private METHOD method = METHOD.COLOR_MAP;
        [DllImport("kernel32")]
        private static extern bool QueryPerformanceCounter(out long lpPerformanceCount);

        private List<ColorMorphImageZone> zones;

        /// <summary>
        /// NThreads of 0 processes in the calling thread; otherwise the image is split into that
        /// many horizontal bands. The tables are built once here: 256×256×256 = 16,777,216 HSB
        /// objects and 361×101×101 = 3,682,561 colors. The debug output shows the raw counter
        /// difference divided by 1000.
        /// </summary>
        public ColorMorphImage(int NThreads)
        {
            long start = 0;
            long end = 0;
            nThreads = NThreads;
            Zones = new List<ColorMorphImageZone>();
            Debug.WriteLine("Starting up...");
            QueryPerformanceCounter(out start);
            if (method == METHOD.COLOR_MAP)
            {
                initRgbTable();
                initHsbTable();
            }
            QueryPerformanceCounter(out end);
            Debug.WriteLine("Startup=" + ((end-start)/1000.0));
        }

        private void initRgbTable()
        {
            // Indexed [r, g, b] so that any 8-bit pixel can be looked up directly.
            rgbToHsbMap = new HSB[256, 256, 256];
            for (int b = 0; b < 256; b++)
                for (int g = 0; g < 256; g++)
                    for (int r = 0; r < 256; r++)
                        rgbToHsbMap[r, g, b] = new HSB(r, g, b);
        }

        private void initHsbTable()
        {
            // Indexed [hue, saturation, brightness], with hue 0 to 360 inclusive and percents 0 to
            // 100. The 361st hue row covers a shifted hue of exactly 360, which processImageRegion
            // leaves unwrapped.
            hsbToRgbMap = new Color[361, 101, 101];
            for (uint h = 0; h <= 360; h++)
                for (uint s = 0; s <= 100; s++)
                    for (uint b = 0; b <= 100; b++)
                        hsbToRgbMap[h, s, b] = ColorMorphImageZone.HSBtoRGB(h, s / 100f, b / 100f);
        }

        public System.Drawing.Image SourceImage
        {
            set
            {
                srcImage = (Bitmap)value;
            }
        }

        public List<ColorMorphImageZone> Zones {
            get { return zones; }
            set { zones = value; }
        }

        /// <summary>
        /// inThread is cleared first so no band starts again, and then any thread still alive is
        /// aborted. Both arrays are dropped, so the next GetResultImage creates new threads and
        /// regions.
        /// </summary>
        public void Dispose()
        {
            // Stop threads
            // If there are any threads, stop them all before processing the next image.
            if (threads != null)
            {
                for (int i = 0; i < nThreads; i++)
                {
                    // Tell each thread to stop, then abort it if still alive
                    threadRegions[i].inThread = false;
                    if (threads[i].IsAlive)
                        threads[i].Abort();
                }
            }
            threads = null;
            threadRegions = null;
        }

        public System.Drawing.Image GetResultImage()
        {
            long start = 0;
            long end = 0;
            ticks = 0;

            QueryPerformanceCounter(out start);
            resultImage = null;
            if (srcImage != null)
            {
                resultImage = new Bitmap(srcImage);
                if (Zones != null && Zones.Count > 0)
                {
                    if (nThreads == 0) // No threads, run in current thread
                    {
                        // The single region covers every row and has isThread false, so
                        // processImageRegion returns after one pass. SetImage in its constructor
                        // has already set inThread.
                        if (threadRegions == null)
                        {
                            threadRegions = new ImageRegion[1];
                            threadRegions[0] = new ImageRegion(srcImage, 0, (short)srcImage.Height);
                            threadRegions[0].isThread = false;
                        }
                        else
                        {
                            // Later calls reuse the region and only copy in new pixels. The
                            // rectangle and buffer size stay as first created, so later images are
                            // expected to have the same dimensions.
                            threadRegions[0].SetImage(srcImage);
                        }
                        processImageRegion(threadRegions[0]);
                    }
                    else             // at least 1 thread
                    {
                        // Set all threads to active
                        short ypos = 0;
                        short srcHeight = (short)srcImage.Height;
                        // Each band gets srcHeight / nThreads rows and the last band takes the
                        // remainder. For 100 rows and 3 threads the bands start at 0, 33 and 66
                        // with heights 33, 33 and 34. The short casts limit images to 32767 rows.
                        short height = (short)(srcHeight / nThreads);
                        bool allDone = false;
                        bool realloc = true;
                        // Setup thread regions
                        if (threads == null)
                        {
                            threads = new Thread[nThreads];
                            threadRegions = new ImageRegion[nThreads];
                            realloc = false;
                        }
                        for (int i = 0; i < nThreads; i++)
                        {
                            // Carefully chop up regions so it will cover the entire image
                            if (i == nThreads - 1)
                                height = (short)(srcHeight - ypos);

                            if (realloc == false)
                            {
                                threads[i] = new Thread(new ParameterizedThreadStart(processImageRegion));
                                threads[i].Priority = ThreadPriority.AboveNormal;
                                threads[i].IsBackground = true;
                                // The region's constructor already sets inThread through SetImage,
                                // so the worker begins processing as soon as it starts.
                                threadRegions[i] = new ImageRegion(srcImage, ypos, height);
                                threads[i].Start(threadRegions[i]);
                            }
                            else
                                threadRegions[i].SetImage(srcImage);
                            ypos += height;
                        }

                        ThreadPriority mainThreadPriority = Thread.CurrentThread.Priority;
                        // The caller lowers its own priority while it spins below, which leaves
                        // the AboveNormal workers more processor time.
                        Thread.CurrentThread.Priority = ThreadPriority.BelowNormal;

                        // Now wait for all threads to signal their state as inactive.
                        while (allDone == false)
                        {
                            // Busy wait that exits only when every region has cleared inThread,
                            // which a worker does after it has applied all zones to its band.
                            allDone = true;
                            for (int i = 0; i < nThreads; i++)
                            {
                                // If even a single thread is active, don't proceed
                                if (threadRegions[i].inThread)
                                    allDone = false;
                            }
                        }
                        // Restore priority
                        Thread.CurrentThread.Priority = mainThreadPriority;
                    }
                    foreach (ImageRegion reg in threadRegions)
                    {
                        reg.SetResultBytes(resultImage);
                    }
                }
            }
            QueryPerformanceCounter(out end);
            ticks = end - start;
            Debug.WriteLine("Milis: " + ticks / 1000.0);
            return resultImage;
        }

        /// <summary>
        /// Tests whether two hues lie within range of each other, treating values near 0 and near
        /// 360 as neighbours. With range 20, test 355 and original 5 pass the first check (355 &gt;
        /// 340 and 5 &lt; 20). Test 100 and original 90 pass the last check because 10 &lt; 20, and
        /// test 130 with original 90 fails.
        /// </summary>
        private bool colorInRange(short testHue, short originalHue, short range)
        {
            // Assuming we're talking about a 360 degree color wheel, it is possible
            // that an absolute distance calculation will yield an incorrect result. (i.e. 355 - 0 = 355, when either 10 or 350
            // would truly be the correct distance)
            if (testHue > (360 - range) && originalHue < range)
                return true;
            if (originalHue > (360 - range) && testHue < range)
                return true;
            return (Math.Abs(testHue - originalHue) < range);
        }

        /// <summary>
        /// Thread body, also called directly when there are no threads. r.rgbValues holds only this
        /// band's rows, starting at row r.y, and endY is the band's last row inclusive: a band at y
        /// 33 with height 33 covers rows 33 to 65.
        /// </summary>
        private void processImageRegion(object param)
        {
            ImageRegion r = (ImageRegion)param;
            short startY = r.y;
            short endY = (short)(r.y + r.height - 1);
            int bytesPerLine = r.bytesPerLine;

            // Worker threads never leave this loop. Between images they spin on r.inThread until
            // SetImage sets it again or Dispose aborts the thread.
            while (true)        // loop forever, until main thread kills us
            {
                if (r.inThread)
                {
                    // Now loop through the zones
                    short zoneIndex = 0;
                    while (zoneIndex < Zones.Count)
                    {       // Only loop through 'active' zones
                        ColorMorphImageZone zone = Zones[zoneIndex];
                        short zoneEndY = (short)(zone.Y + zone.Height - 1);
                        // Only bands that overlap the zone's rows are processed.
                        if (startY <= zoneEndY && endY >= zone.Y)
                        {
                            Color result;
                            short hue;
                            short sat;
                            short bri;
                            bool isMatch;

                            short startLine = Math.Max(startY, zone.Y);
                            short endLine = endY;
                            for (short line = startLine; line <= endLine; line++)
                            {
                                if (line > zoneEndY) break;
                                short xpos = zone.X;
                                int pos = (line - startY) * bytesPerLine + xpos * 4;
                                for (short w = 0; w < zone.Width; w++, xpos++)
                                {
                                    int posStart = pos;
                                    int b = r.rgbValues[pos++];
                                    int g = r.rgbValues[pos++];
                                    int R = r.rgbValues[pos++];
                                    pos++;  // skip the alpha
                                    if (method == METHOD.COLOR_MAP)
                                    {
                                        // Hue Lookup
                                        HSB rgbHSV = rgbToHsbMap[R, g, b];
                                        hue = rgbHSV.hue;
                                        sat = rgbHSV.saturation;
                                        bri = rgbHSV.brightness;
                                    }
                                    else
                                    {
                                        result = Color.FromArgb(R, g, b);
                                        hue = (short)result.GetHue();
                                        sat = (short)(result.GetSaturation() * 100);
                                        bri = (short)(result.GetBrightness() * 100);
                                    }
                                    isMatch = false;
                                    // Silver and black zones take every pixel in the zone, as they
                                    // have no hue to match.
                                    if (zone.IsSilver || zone.IsBlack) isMatch = true;    // no color match test for silver or black
                                    else
                                        isMatch = colorInRange(hue, zone.originalHue, zone.colorMatchRange);

                                    if (isMatch)
                                    {
                                        if (zone.IsSilver || zone.IsBlack)
                                            hue = zone.deisiredHue;
                                        else
                                        {
                                            // The pixel keeps its offset from the zone's original
                                            // hue, moved onto the desired hue and wrapped. With
                                            // desired 200, original 350 and hue 355 the result is
                                            // 205. With desired 10, original 100 and hue 80 it is
                                            // -10, which becomes 350.
                                            hue = (short)(zone.deisiredHue + (hue - zone.originalHue));
                                            if (hue > 360)
                                                hue -= 360;
                                            else if (hue < 0)
                                                hue += 360;

                                            sat = (short)(zone.deisiredSaturation + (sat - zone.originalSaturation));
                                            // Saturation is clamped: 110 becomes 100 and -5
                                            // becomes 0.
                                            if (sat > 100)
                                                sat = 100;
                                            else
                                                if (sat < 0)
                                                sat = 0;
                                        }
                                        // Note, brightness will be whatever it originally was
                                        if (method == METHOD.COLOR_MAP)
                                            result = hsbToRgbMap[hue, sat, bri];
                                        else
                                            result = ColorMorphImageZone.HSBtoRGB(hue, sat / 100f, bri / 100f);
                                        // Only blue, green and red are written back at the pixel's
                                        // start offset; the alpha byte is left unchanged.
                                        r.rgbValues[posStart++] = result.B;
                                        r.rgbValues[posStart++] = result.G;
                                        r.rgbValues[posStart] = result.R;
                                    }
                                }
                            }
                        }   // End if startY and endY within zone
                        zoneIndex++;
                    }   // End zone loop

                    // Clearing the flag tells GetResultImage this band is done. A direct call then
                    // breaks out and returns, while a worker goes back to waiting.
                    r.inThread = false;
                    if (r.isThread == false)
                        break;       // will return when not in main thread
                }       // End if r.inThread
            }   // End while(true)
        }
    }

    /// <summary>
    /// Truncated HSB of one RGB color: the hue in whole degrees from Color.GetHue, and saturation
    /// and brightness as whole percents, so a saturation of 0.507 is stored as 50.
    /// </summary>
    internal class HSB
    {
        public short hue;
        public short saturation;
        public short brightness;

        public HSB(int r, int g, int b)
        {
            Color clr = Color.FromArgb(r, g, b);
            hue = (short)clr.GetHue();
            saturation = (short)(clr.GetSaturation() * 100f);
            brightness = (short)(clr.GetBrightness() * 100f);
        }
    }

    internal class ImageRegion
    {
        public bool isThread;
        // Volatile: the main thread and the band's worker wait on each other through it.
        public volatile bool inThread;
        public short y;
        public short height;
        public short bytesPerLine;
        private Rectangle rect;
        private int nBytes;
        public byte[] rgbValues = null;
        public List<short> activeZones;

        /// <summary>
        /// One horizontal band covering the full image width from row y for height rows. Only
        /// Format32bppPArgb bitmaps are accepted, which matches the 4-byte pixel reads in
        /// processImageRegion.
        /// </summary>
        public ImageRegion(Bitmap bmp, short y, short height)
        {
            // Default params
            isThread = true;
            inThread = false;       // Wait until told otherwise to start
            this.y = y;
            this.height = height;
            if (bmp.PixelFormat != PixelFormat.Format32bppPArgb)
                throw new Exception("Image must be in PixelFormat.Format32bppPArgb format");
            rect = new Rectangle(0, y, bmp.Width, height);
            SetImage(bmp);
        }

        /// <summary>
        /// Copies the band's rows from bmp into rgbValues. The buffer is sized from the stride on
        /// the first call and reused afterwards. Setting inThread at the end signals the band's
        /// worker to begin.
        /// </summary>
        public void SetImage(Bitmap bmp)
        {

            System.Drawing.Imaging.BitmapData bmpData = bmp.LockBits(rect, ImageLockMode.ReadOnly, bmp.PixelFormat);
            if(rgbValues == null) {
                    bytesPerLine = (short)bmpData.Stride;
                nBytes = bytesPerLine * height;
                rgbValues = new byte[nBytes];
            }
            Marshal.Copy(bmpData.Scan0, rgbValues, 0, nBytes);
            bmp.UnlockBits(bmpData);
            inThread = true;
        }

        /// <summary>
        /// Writes the processed bytes into the same rows of bmp, which must have the source's width
        /// and pixel format.
        /// </summary>
        public void SetResultBytes(Bitmap bmp)
        {
            BitmapData bmpData = bmp.LockBits(rect, ImageLockMode.WriteOnly, bmp.PixelFormat);
            Marshal.Copy(rgbValues, 0, bmpData.Scan0, nBytes);
            bmp.UnlockBits(bmpData);
        }
    }

}
