/*
 * Builds clipping regions with rounded corners from a rectangle. GetRoundedRect falls back to a
 * plain rectangle when the radius is zero or less. It hands over to GetCapsule when the radius
 * reaches half the shorter side.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;

namespace MivoTix
{
    /// <summary>
    /// RoundedRectangle erzeugt ein abgerundetes Fenster.
    /// </summary>
    public class RoundedRectangleRegion
    {
        public RoundedRectangleRegion()
        {
        }

        public Region GetRoundedRect( RectangleF BaseRect, int Radius )
        {
            if( Radius <= 0 )
                return new Region( BaseRect );

            // For example, on a 100x60 rectangle any radius of 30 or more gives a capsule, because
            // the corner arcs would otherwise overlap.
            if( Radius >= (Math.Min( BaseRect.Width, BaseRect.Height ) / 2.0))
                return this.GetCapsule( BaseRect );

            // Create a radius area to follow
            float diameter = (float)Radius + Radius;
            SizeF sizeF = new SizeF( diameter, diameter );
            RectangleF arc = new RectangleF( BaseRect.Location, sizeF );

            // Allocate path object and zip around all 4 corners
            GraphicsPath path = new GraphicsPath();
            //top left arc
            path.AddArc( arc, 180, 90 );
            //top right arc
            arc.X = BaseRect.Right - diameter;
            // Arcs are added clockwise and each new one joins the previous one with a straight
            // edge. For a 100x60 rectangle at the origin with radius 10, the corner boxes sit at
            // x,y = 0,0, then 80,0, then 80,40, then 0,40.
            path.AddArc( arc, 270, 90 );
            //bottom right
            arc.Y = BaseRect.Bottom - diameter;
            path.AddArc( arc, 0, 90 );
            //bottom left
            arc.X = BaseRect.Left;
            path.AddArc( arc, 90, 90 );
            path.CloseFigure();

            return new Region( path );
        }

        /// <summary>
        /// Rounds the shorter side fully. A wide rectangle gets half circles at the left and right
        /// ends, a tall one at the top and bottom, and a square becomes a circle.
        /// </summary>
        public Region GetCapsule( RectangleF BaseRect )
        {
            float diameter;
            RectangleF arc;
            GraphicsPath path = new GraphicsPath();


            try
            {
                if( BaseRect.Width > BaseRect.Height )
                {
                    //Kapsel waagrecht
                    diameter = BaseRect.Height;
                    SizeF sizeF = new SizeF( diameter, diameter );
                    arc = new RectangleF( BaseRect.Location, sizeF );
                    // For a 100x40 rectangle the diameter is 40. The left half circle sweeps from
                    // 90 to 270 degrees at x 0, and the right one from 270 to 90 at x 60.
                    path.AddArc( arc, 90, 180 );
                    arc.X = BaseRect.Right - diameter;
                    path.AddArc( arc, 270, 180 );
                }
                else if( BaseRect.Height > BaseRect.Width )
                {
                    //Kapsel senkrecht
                    diameter = BaseRect.Width;
                    SizeF sizeF = new SizeF( diameter, diameter );
                    arc = new RectangleF( BaseRect.Location, sizeF );
                    // The top half circle sweeps from 180 to 360 degrees, and the bottom one,
                    // moved down to Bottom minus the diameter, sweeps from 0 to 180.
                    path.AddArc( arc, 180, 180 );
                    arc.Y = BaseRect.Bottom - diameter;
                    path.AddArc( arc, 0, 180 );
                }
                else
                {
                    //Kreis
                    path.AddEllipse( BaseRect );
                }
            }
            catch( Exception Ex )
            {
                // Any failure while adding the arcs falls back to an ellipse over the whole
                // rectangle.
                string str = Ex.Message;
                path.AddEllipse( BaseRect );
            }
            finally
            {
                // The finally block closes the figure whichever branch ran, so the region is
                // always built from a closed path.
                path.CloseFigure();
            }
            return new Region( path );
        }

    }
}
