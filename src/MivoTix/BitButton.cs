/*
 * A Windows Forms button that holds a true/false state and shows one of two colour-and-image pairs
 * for it. The Checked setter, the click handler and the paint handler all choose the pair from
 * m_Checked, so whichever runs last decides what is shown. A click flips the state only when
 * ChangeStatus is true. Every paint reapplies the pair, so a colour change made through TrueColor
 * or FalseColor shows up at the next repaint.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace MivoTix
{
  [ToolboxBitmap( typeof(System.Windows.Forms.Button))]
  public class BitButton : System.Windows.Forms.Button
  {
    #region Klassenvariablen

    /// <summary>
    /// The defaults are red for the true state and white for the false state, and the button starts
    /// unchecked.
    /// </summary>
    private System.Drawing.Color m_TrueColor = Color.Red;
    private System.Drawing.Color m_FalseColor = Color.White;
    private bool m_Checked = false;
    private bool m_ChangeStatus = false;

        private Image m_TrueImage = null;
        private Image m_FalseImage = null;

    #endregion Klassenvariablen

    #region Properties

    [CategoryAttribute( "BitButton" ), 
    DescriptionAttribute( "Farbe wenn der status true ist" )]
    public Color TrueColor
    {
      get { return this.m_TrueColor; }
            // The setter only stores the colour. The background changes on screen at the next
            // paint, when OnPaint reapplies it.
            set { this.m_TrueColor = value; }
    }

    [CategoryAttribute( "BitButton" ),
    DescriptionAttribute( "Farbe wenn der status false ist" )]
    public Color FalseColor
    {
      get { return this.m_FalseColor; }
      set  { this.m_FalseColor = value; }
    }

    [CategoryAttribute( "BitButton" ),
    DescriptionAttribute("Status des Buttons" )]
    public bool Checked
    {
      get { return this.m_Checked; }
      set
      {
        // The setter applies the matching colour and image at once, so setting Checked from code
        // needs no click.
        this.m_Checked = value;
        if( this.m_Checked )
        {
          base.BackColor = this.m_TrueColor;
                    base.BackgroundImage = this.m_TrueImage;
        }
        else 
        {
          base.BackColor = this.m_FalseColor;
                    base.BackgroundImage = this.m_FalseImage;
        }
      }
    }

    [CategoryAttribute( "BitButton" ),
    DescriptionAttribute("ändert den Bit status bei click event" )]
    public bool ChangeStatus
    {
      get { return this.m_ChangeStatus; }
      set { this.m_ChangeStatus = value; }
    }
        [CategoryAttribute("BitButton")]
        [DescriptionAttribute("bild für true zustand")]
        public Image TrueImage
        {
            get {return this.m_TrueImage;}
            // Invalidate forces a repaint, so OnPaint swaps in the new image when the true state
            // is the active one.
            set {this.m_TrueImage = value; this.Invalidate();}
        }

        [CategoryAttribute("BitButton")]
        [DescriptionAttribute("bild für true zustand")]
        public Image FalseImage
        {
            get { return this.m_FalseImage; }
            set { this.m_FalseImage = value; this.Invalidate(); }
        }
    #endregion Properties


    public BitButton()
    {
    }

    protected override void OnClick( EventArgs e )
    {
      // With no braces, the whole if/else below belongs to this test. base.OnClick still runs in
      // both cases, after the flip, so Click subscribers read the new Checked value.
      if( m_ChangeStatus )
        if( m_Checked )
        {
          m_Checked = false;
          this.BackColor = m_FalseColor;
          this.BackgroundImage = m_FalseImage;
        }
        else
        {
          m_Checked = true;
          this.BackColor = m_TrueColor;
          this.BackgroundImage = m_TrueImage;
        }
      base.OnClick( e );
    }

    protected override void OnPaint( PaintEventArgs e )
    {
      Graphics graph = e.Graphics;

      // Reapplying the pair on every paint keeps the look in step with m_Checked, even if
      // BackColor or BackgroundImage was set from outside.
      if( m_Checked )
      {
        base.BackColor = m_TrueColor;
                base.BackgroundImage = this.m_TrueImage;
      }
      else
      {
        base.BackColor = m_FalseColor;
                base.BackgroundImage = this.m_FalseImage;
      }

            // When there is an image, it is stretched over the whole control and the standard
            // button painting is skipped. Otherwise the base class draws the button with the
            // chosen BackColor.
            if( this.BackgroundImage != null )
                graph.DrawImage( this.BackgroundImage, 0, 0, this.Width, this.Height );
            else
                base.OnPaint( e );
    }
  }
}
