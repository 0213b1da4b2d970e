using System;
using System.Drawing;
using System.Drawing.Drawing2D;

namespace Valvolio
{
    public class Drawing
	{
        /// <summary>
        /// Four quarter arcs of a square control rect with side radius, joined by straight edges;
        /// radius is half the shorter side, e.g. 100x40 gives radius 20.
        /// </summary>
        public static void DrawRoundedRectangle(Graphics g, Pen pen, Brush fillBrush, int x, int y, int width, int height)
        {
            // Control point distance from edge
            int radius = Math.Min(width / 2, height / 2);
            // Outer rect
            RectangleF rect = new RectangleF(x, y, width, height);
            // Initial control rect
            RectangleF ctrlRect = new RectangleF(rect.Location, new SizeF(radius, radius));
            GraphicsPath p = new GraphicsPath();
            // Start at left middle
            p.AddArc(ctrlRect, 180, 90);
            // Go right (We leave a little gap for the curve)
            p.AddLine(x + radius / 2, y, x + width - radius / 2, y);
            // Move control to right
            ctrlRect.X = rect.Right - radius;
            p.AddArc(ctrlRect, 270, 90);
            // Move control to bottom
            ctrlRect.Y = rect.Bottom - radius;
            p.AddLine(x + width, y + radius / 2, x + width, y + height - radius / 2);
            p.AddArc(ctrlRect, 0, 90);
            p.AddLine(x + radius / 2, y + height, x + width - radius / 2, y + height);
            // Move control to left
            ctrlRect.X = rect.Left;
            p.AddArc(ctrlRect, 90, 90);
            p.AddLine(x, y + radius / 2, x, y + height - radius / 2);
            if(fillBrush != null)
                g.FillPath(fillBrush, p);
            g.DrawPath(pen, p);
        }

        public static void DrawRoundedRectangle(Graphics g, Pen pen, int x, int y, int width, int height)
        {
            DrawRoundedRectangle(g, pen, null, x, y, width, height);
        }

        /// <summary>
        /// Radius is the full shorter side, so the short sides become a single arc each; a square
        /// draws as a circle.
        /// </summary>
        public static void DrawOval(Graphics g, Pen pen, Brush fillBrush, int x, int y, int width, int height)
        {
            // Control point distance from edge
            int radius = Math.Min(width, height);
            // Outer rect
            RectangleF rect = new RectangleF(x, y, width, height);
            // Initial control rect
            RectangleF ctrlRect = new RectangleF(rect.Location, new SizeF(radius, radius));
            GraphicsPath p = new GraphicsPath();
            // Start at left middle
            p.AddArc(ctrlRect, 180, 90);
            // Go right; if we have a rect, we leave a little more gap for the curve.
            if(width > radius) p.AddLine(x + radius/ 2, y, x + width - radius/ 2, y);
            // Move control to right
            ctrlRect.X = rect.Right - radius;
            p.AddArc(ctrlRect, 270, 90);
            // Move control to bottom; if we have a rect, we leave a little more gap for the curve.
            ctrlRect.Y = rect.Bottom - radius;
            if (height > radius) p.AddLine(x + width, y + radius / 2, x + width, y + height - radius / 2);
            p.AddArc(ctrlRect, 0, 90);
            if (width > radius) p.AddLine(x + radius / 2, y + height, x + width - radius / 2, y + height);
            // Move control to left
            ctrlRect.X = rect.Left;
            p.AddArc(ctrlRect, 90, 90);
            if (height > radius) p.AddLine(x, y + radius / 2, x, y + height - radius / 2);
            if (fillBrush != null)
                g.FillPath(fillBrush, p);
            g.DrawPath(pen, p);
        }

        public static void DrawOval(Graphics g, Pen pen, int x, int y, int width, int height)
        {
            DrawOval(g, pen, null, x, y, width, height);
        }

        /// <summary>
        /// Rounded only at top-left and bottom-right; the other corners are square.
        /// </summary>
        public static void DrawPlasmoidRight(Graphics g, Pen pen, Brush fillBrush, int x, int y, int width, int height)
        {
            // Just like rounded, but without the left corners
            // Control point distance from edge
            int radius = Math.Min(width/2, height/2);
            // Outer rect
            RectangleF rect = new RectangleF(x, y, width, height);
            // Initial control rect
            RectangleF ctrlRect = new RectangleF(rect.Location, new SizeF(radius, radius));
            GraphicsPath p = new GraphicsPath();
            // Start at left middle
            p.AddArc(ctrlRect, 180, 90);
            // Go right (We left a little gap for the curve)
            p.AddLine(x + radius / 2, y, x + width, y);
            p.AddLine(x + width, y, x + width, y + height - radius / 2);
            // Move control to right
            ctrlRect.X = rect.Right - radius;
            ctrlRect.Y = rect.Bottom - radius;
            p.AddArc(ctrlRect, 0, 90);
            p.AddLine(x + width - radius / 2, y + height, x, y + height);
            p.AddLine(x, y + radius / 2, x, y + height);
            if (fillBrush != null)
                g.FillPath(fillBrush, p);
            g.DrawPath(pen, p);
        }

        /// <summary>
        /// Rounded only at top-right and bottom-left; the other corners are square.
        /// </summary>
        public static void DrawPlasmoidLeft(Graphics g, Pen pen, Brush fillBrush, int x, int y, int width, int height)
        {
            // Just like rounded, but without the right corners
            // Control point distance from edge
            int radius = Math.Min(width / 2, height / 2);
            // Outer rect
            RectangleF rect = new RectangleF(x, y, width, height);
            // Initial control rect
            RectangleF ctrlRect = new RectangleF(rect.Location, new SizeF(radius, radius));
            GraphicsPath p = new GraphicsPath();
            // Start at top left
            p.AddLine(x , y, x + width - radius / 2, y);
            // Move control to right
            ctrlRect.X = rect.Right - radius;
            p.AddArc(ctrlRect, 270, 90);
            // Move control to bottom; we leave a little more gap for the curve
            ctrlRect.Y = rect.Bottom - radius;
            p.AddLine(x + width, y + radius / 2, x + width, y + height);
            p.AddLine(x + radius / 2, y + height, x + width, y + height);
            // Move control to left
            ctrlRect.X = rect.Left;
            p.AddArc(ctrlRect, 90, 90);
            p.AddLine(x, y, x, y + height - radius / 2);
            if (fillBrush != null)
                g.FillPath(fillBrush, p);
            g.DrawPath(pen, p);
        }
    }
}
