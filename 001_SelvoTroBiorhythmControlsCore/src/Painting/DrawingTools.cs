/*
 * Draws a rectangle outline so the pen stroke stays near the given bounds rather than straddling
 * them. Graphics centers a stroke on the edges by default, so each overload first shifts the
 * origin by half the pen width, rounded down. It also shrinks width and height by the pen width
 * before calling DrawRectangle.
 */
using System;
using System.Drawing;

namespace SelvoTro.BiorhythmControls.Core.Painting
{
    internal static class DrawingTools
    {
        public static void DrawInnerBorderRectangle(Graphics g, Pen pen, int x, int y, int width, int height)
        {
            float penWidth = pen.Width;

            if (g.SmoothingMode == System.Drawing.Drawing2D.SmoothingMode.AntiAlias)
            {
                // Example: pen width 3 with x=10 and width=100 gives x=11 and width=97.
                x += (int)Math.Floor(penWidth / 2.0);
                y += (int)Math.Floor(penWidth / 2.0);
                // The int cast truncates a fractional pen width, so a pen of 2.5 shrinks the size
                // by 2.
                width -= (int)penWidth;
                height -= (int)penWidth;
            }
            else
            {
                x += (int)Math.Floor(penWidth / 2.0);
                y += (int)Math.Floor(penWidth / 2.0);
                width -= (int)penWidth;
                height -= (int)penWidth;
            }

            g.DrawRectangle(pen, x, y, width, height);
        }

        public static void DrawInnerBorderRectangle(Graphics g, Pen pen, float x, float y, float width, float height)
        {
            float penWidth = pen.Width;

            if (g.SmoothingMode == System.Drawing.Drawing2D.SmoothingMode.AntiAlias)
            {
                // The offset is floored to a whole number even for float coordinates, while the
                // size shrinks by the exact pen width. For example, pen 2.5 gives offset 1 and a
                // size reduced by 2.5.
                x += (int)Math.Floor(penWidth / 2.0);
                y += (int)Math.Floor(penWidth / 2.0);
                width -= penWidth;
                height -= penWidth;
            }
            else
            {
                x += (int)Math.Floor(penWidth / 2.0);
                y += (int)Math.Floor(penWidth / 2.0);
                width -= penWidth;
                height -= penWidth;
            }

            g.DrawRectangle(pen, x, y, width, height);
        }

        public static void DrawInnerBorderRectangle(Graphics g, Pen pen, Rectangle rect)
        {
            float penWidth = pen.Width;

            int x, y, width, height;
            if (g.SmoothingMode == System.Drawing.Drawing2D.SmoothingMode.AntiAlias)
            {
                x = rect.X + (int)Math.Floor(penWidth / 2.0);
                y = rect.Y + (int)Math.Floor(penWidth / 2.0);
                // The size is computed as a float and then truncated. For example, width 100 with
                // pen 2.5 gives (int)97.5, which is 97.
                width = (int)(rect.Width - penWidth);
                height = (int)(rect.Height - penWidth);
            }
            else
            {
                x = rect.X + (int)Math.Floor(penWidth / 2.0);
                y = rect.Y + (int)Math.Floor(penWidth / 2.0);
                width = (int)(rect.Width - penWidth);
                height = (int)(rect.Height - penWidth);
            }

            g.DrawRectangle(pen, x, y, width, height);
        }

        public static void DrawInnerBorderRectangle(Graphics g, Pen pen, RectangleF rect)
        {
            float penWidth = pen.Width;

            float x, y, width, height;
            if (g.SmoothingMode == System.Drawing.Drawing2D.SmoothingMode.AntiAlias)
            {
                // Uses the same floored offset but keeps the size fractional. For example, pen 1
                // gives offset 0 and a size reduced by 1.
                x = rect.X + (int)Math.Floor(penWidth / 2.0);
                y = rect.Y + (int)Math.Floor(penWidth / 2.0);
                width = rect.Width - penWidth;
                height = rect.Height - penWidth;
            }
            else
            {
                x = rect.X + (int)Math.Floor(penWidth / 2.0);
                y = rect.Y + (int)Math.Floor(penWidth / 2.0);
                width = rect.Width - penWidth;
                height = rect.Height - penWidth;
            }

            g.DrawRectangle(pen, x, y, width, height);
        }
    }
}
