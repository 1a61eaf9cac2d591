/*
 * Draws a bar graph control whose filled length follows Value between Minimum and Maximum, growing
 * up from the bottom in vertical mode or right from the left edge in horizontal mode. OnPaint
 * calls drawBar and then drawMarkers, and both turn values into pixels through CalculateZoom,
 * which is either linear or a three-zone piecewise mapping. drawBar sizes optional text, scale and
 * marker strips as percentages of the control. It fills the bar with one colour, which
 * drawSolidBar gets from BerechneFarbverlauf by picking one of four Farbverlauf ranges and
 * interpolating each RGB channel. drawBar then adds grid lines, scale ticks and labels, and up to
 * four Marker objects draw triangles in a strip beside the bar. Most property setters call
 * Invalidate so that a change repaints the control.
 */
using System;
using System.Drawing;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;
using System.Drawing.Drawing2D;

namespace MivoTix
{
	[ToolboxBitmap(typeof(ProgressBar))]
	[Browsable(false)]	
	[Description("Vertical Progress Bar")]
	public sealed partial class BarGraph : System.Windows.Forms.UserControl
	{

		/// <summary>
		/// All five names share the value 0, so every named Styles value equals Solid and drawBar's
		/// style check passes for each of them.
		/// </summary>
		public enum Styles 
		{
			Solid,
			Aktuell = Solid,
			Linear = Solid,
			Horizontal_Oben = Solid,
			Standard = Solid
		}
		/// <summary>
		/// Horizontal is 0 and Vertical is 1; Vertikal is an alias of Vertical, while
		/// Horizontal_rechts and Balken are aliases of Horizontal. The drawing code tests only for
		/// Vertical, so any other value takes the horizontal layout.
		/// </summary>
		public enum Ausrichtung
		{
			Horizontal,
			Vertical,
			Vertikal = Vertical,
			Horizontal_rechts = Horizontal,
			Balken = Horizontal
		}
		
		#region Verlaufsklasse
		/// <summary>
		/// gibt an an welchem wert welche farbe anfängt
		/// die initialisierung der werte geschieht am besten im konstruktor
		/// ist diese Klasse
		/// </summary>
		[Serializable()]
		[TypeConverter(typeof(ExpandableObjectConverter)),Browsable(true)]
		public class Farbverlauf
		{
			/// <summary>
			/// One colour range: BeginnColor at BeginnPos fading to EndColor at EndPos, with both
			/// positions in value units rather than pixels.
			/// </summary>
			private Color m_BeginnColor=Color.Black;
			private Color m_EndColor=Color.Black;
			private int	  m_BeginnPos=0;
			private int   m_EndPos=0;
			/// <summary>
			/// Wert means the stored BeginnPos or EndPos number is used; Marker1 to Marker4 tie
			/// that end to the matching marker's MarkerPos inside SelectFarbBereich.
			/// </summary>
			public enum SelectBereich 
			{
				Marker1,
				Marker2,
				Marker3,
				Marker4,
				Wert

			}
			/// <summary>
			/// Both links default to Wert, so a new range uses its numeric positions until one is
			/// linked.
			/// </summary>
			private SelectBereich m_SelectBeginnPos=SelectBereich.Wert;	
			private SelectBereich m_SelectEndPos=SelectBereich.Wert;

			[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
			[Category("Farben"),RefreshProperties(RefreshProperties.All),Description("ist die anfangsfarbe für den farbverlauf")]
			public System.Drawing.Color BeginnColor
			{
				get
				{
					return m_BeginnColor;
				}
				set
				{
					m_BeginnColor=value;
				}
			}
			[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
			[Category("Farben"),RefreshProperties(RefreshProperties.All),Description("ist die anfangsfarbe für den farbverlauf")]
			public System.Drawing.Color EndColor
			{
				get
				{
					return m_EndColor;
				}
				set
				{
					m_EndColor=value;
				}
			}
			[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
			[Category("Positionen"),RefreshProperties(RefreshProperties.All),Description("ist die anfangsposition der farbe bezogen auf den wert anzeigewert")]
			public int BeginnPos
			{
				get
				{
					return m_BeginnPos;
				}
				set
				{
					m_BeginnPos=value;
				}
			}
			[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
			[Category("Positionen"),RefreshProperties(RefreshProperties.All),Description("ist die Endposition der farbe bezogen auf den wert anzeigewert")]
			public int EndPos
			{
				get
				{
					return m_EndPos;
				}
				set
				{
					m_EndPos=value;
				}
			}
			[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
			[Category("Positionen"),RefreshProperties(RefreshProperties.All),Description("die positionen können dynamisch an marker gelinkt werden")]
			public SelectBereich SelectBeginnPos
			{
				get
				{
					return m_SelectBeginnPos;
				}
				set
				{
					m_SelectBeginnPos=value;
				}
			}
			[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
			[Category("Positionen"),RefreshProperties(RefreshProperties.All),Description("die positionen können dynamisch an marker gelinkt werden")]
			public SelectBereich SelectEndPos
			{
				get
				{
					return m_SelectEndPos	;
				}
				set
				{
					m_SelectEndPos=value;
				}
			}


		}
		#endregion
		#region BerechneFarbverlaufklasse
		/// <summary>
		/// Stateless helper used by drawSolidBar: SelectFarbBereich chooses the range for the
		/// current value and BerechneKanal interpolates one colour channel inside it.
		/// </summary>
		public class BerechneFarbverlauf
		{
			/// <summary>
			/// berechnung kan
			/// in wiefern schlissen sich die grenzen aus
			/// feinanpassung 
			/// </summary>
			public int BerechneKanal(byte StartFarbAnteil,byte EndFarbAnteil,
				int BereichAnfang,int BereichEnde,
				int Value)
			{
				// The trigonometry reduces to linear interpolation: Winkel is atan(Dy/Dx) in
				// degrees and tan(90-Winkel) equals Dx/Dy, so newHaehe becomes
				// (Value-BereichAnfang)*Dy/Dx, truncated. Example: channel 0 to 200 over positions
				// 0 to 100 at Value 50 gives Dy 200, Dx 100, Winkel about 63.4, a divisor of 0.5
				// and a step of 100.
				int Dy=0;
				int Dx=0;
				double Dz=0;
				double Winkel=0;
					Dy=System.Math.Abs(StartFarbAnteil-EndFarbAnteil);
					Dx=System.Math.Abs(BereichEnde-BereichAnfang);
					Dz=System.Math.Sqrt(System.Math.Pow(Dx,2)+System.Math.Pow(Dy,2));
					// Dx is an int but Dz is a double, so this division is done in floating point
					// and does not truncate to zero.
					Winkel=System.Math.Acos(Dx/Dz)*(180/System.Math.PI);
				int newHaehe=(int)((Value-BereichAnfang)/System.Math.Tan((90-Winkel)*(System.Math.PI/180)));
				
				// The step is subtracted when the channel falls along the range and added when it
				// rises; in the example the start 0 plus 100 gives 100.
				if(StartFarbAnteil>EndFarbAnteil)
					newHaehe=StartFarbAnteil-newHaehe;
				else
					newHaehe=StartFarbAnteil+newHaehe;
				//darf nie kleiner als null werden
				if(StartFarbAnteil==EndFarbAnteil)
					newHaehe=EndFarbAnteil;
				// A value past EndPos extrapolates beyond the end colour and one before BeginnPos
				// gives a negative step, so the result is clamped to the 0 to 255 range that
				// Color.FromArgb accepts.
				if(newHaehe>255) 
					newHaehe=255;
				if(newHaehe<0)
					newHaehe=0;
				return newHaehe;
			}
			/// <summary>
			/// läst aus aus welchem farbbereich der anzeigewert liegt
			/// </summary>
			public Farbverlauf SelectFarbBereich(Farbverlauf BereichLow,Farbverlauf BereichGood,Farbverlauf BereichHigh,Farbverlauf BereichOver,int Value,Marker Mark1,Marker Mark2,Marker Mark3,Marker Mark4)
			{
				// Ret starts as a fresh range with black colours and zero positions. The marker
				// branch below runs only when every inner boundary is linked (Low end, both ends
				// of Good and High, Over begin); Low's begin and Over's end always come from their
				// stored numbers there.
				Farbverlauf Ret=new Farbverlauf();
				//im falle dass keines der max min werte an marker gekoppelt ist
				if(BereichLow.SelectBeginnPos==Farbverlauf.SelectBereich.Wert 
					&& BereichLow.SelectEndPos==Farbverlauf.SelectBereich.Wert
					&& BereichGood.SelectBeginnPos==Farbverlauf.SelectBereich.Wert 
					&& BereichGood.SelectEndPos==Farbverlauf.SelectBereich.Wert 
					&& BereichHigh.SelectBeginnPos==Farbverlauf.SelectBereich.Wert 
					&& BereichHigh.SelectEndPos==Farbverlauf.SelectBereich.Wert 
					&& BereichOver.SelectBeginnPos==Farbverlauf.SelectBereich.Wert 
					&& BereichOver.SelectEndPos==Farbverlauf.SelectBereich.Wert )
				{					
					// With only numeric positions, the first range whose EndPos is above Value
					// wins, tested Low, Good, High in that order, and BeginnPos is never
					// consulted. Example: EndPos 30, 70 and 90 with Value 70 skip Low and Good (70
					// is not below 70) and pick High. The caller's own object is returned, not a
					// copy.
					if(Value<BereichLow.EndPos)
						Ret=BereichLow;
					else if(Value<BereichGood.EndPos)
						Ret=BereichGood;
					else if (Value<BereichHigh.EndPos)
						Ret=BereichHigh;
					else
						Ret=BereichOver;
				}
				else  // jemand nutzt diese dynamischen extras
				{
					//ist ein maretr ist am endpunkt geknüpft
					if(BereichLow.SelectEndPos!=Farbverlauf.SelectBereich.Wert
						&& BereichGood.SelectBeginnPos!=Farbverlauf.SelectBereich.Wert 
						&& BereichGood.SelectEndPos!=Farbverlauf.SelectBereich.Wert 
						&& BereichHigh.SelectBeginnPos!=Farbverlauf.SelectBereich.Wert 
						&& BereichHigh.SelectEndPos!=Farbverlauf.SelectBereich.Wert 
						&& BereichOver.SelectBeginnPos!=Farbverlauf.SelectBereich.Wert )
					{
						#region An Marker gebuden
						//welcher marker ist an den Farbverlauf geknüpft
						if(BereichLow.SelectEndPos==Farbverlauf.SelectBereich.Marker1)
							Ret.EndPos=Mark1.MarkerPos;
						else  if(BereichLow.SelectEndPos==Farbverlauf.SelectBereich.Marker2)
							Ret.EndPos=Mark2.MarkerPos;
						else if(BereichLow.SelectEndPos==Farbverlauf.SelectBereich.Marker3)
							Ret.EndPos=Mark3.MarkerPos;
						else 
							Ret.EndPos=Mark4.MarkerPos;

						// Low's upper edge was just taken from its linked marker, where any link
						// other than Marker1 to Marker3 resolves to Marker4; its lower edge is the
						// stored BeginnPos.
						Ret.BeginnPos=BereichLow.BeginnPos;
						//ist der wert im bereich?
						if(Value>=Ret.BeginnPos && Value <=Ret.EndPos)
						{
							// The test is inclusive at both ends, so a value equal to a shared
							// boundary matches the lower range first. Ret carries the resolved
							// positions plus that range's colours, so BerechneKanal interpolates
							// between marker-based edges.
							Ret.BeginnColor=BereichLow.BeginnColor;
							Ret.EndColor=	BereichLow.EndColor;
							return Ret;
						}

						//welcher marker ist an den Farbverlauf geknüpft
						if(BereichGood.SelectBeginnPos==Farbverlauf.SelectBereich.Marker1)
							Ret.BeginnPos=Mark1.MarkerPos;
						else  if(BereichGood.SelectBeginnPos==Farbverlauf.SelectBereich.Marker2)
							Ret.BeginnPos=Mark2.MarkerPos;
						else if(BereichGood.SelectBeginnPos==Farbverlauf.SelectBereich.Marker3)
							Ret.BeginnPos=Mark3.MarkerPos;
						else 
							Ret.BeginnPos=Mark4.MarkerPos;
						

						//welcher marker ist an den Farbverlauf geknüpft
						if(BereichGood.SelectEndPos==Farbverlauf.SelectBereich.Marker1)
							Ret.EndPos=Mark1.MarkerPos;
						else  if(BereichGood.SelectEndPos==Farbverlauf.SelectBereich.Marker2)
							Ret.EndPos=Mark2.MarkerPos;
						else if(BereichGood.SelectEndPos==Farbverlauf.SelectBereich.Marker3)
							Ret.EndPos=Mark3.MarkerPos;
						else 
							Ret.EndPos=Mark4.MarkerPos;

						//ist der wert im bereich?
						if(Value>=Ret.BeginnPos && Value <=Ret.EndPos)
						{
							Ret.BeginnColor=BereichGood.BeginnColor;
							Ret.EndColor=	BereichGood.EndColor;
							return Ret;
						}


						//welcher marker ist an den Farbverlauf geknüpft
						if(BereichHigh.SelectBeginnPos==Farbverlauf.SelectBereich.Marker1)
							Ret.BeginnPos=Mark1.MarkerPos;
						else  if(BereichHigh.SelectBeginnPos==Farbverlauf.SelectBereich.Marker2)
							Ret.BeginnPos=Mark2.MarkerPos;
						else if(BereichHigh.SelectBeginnPos==Farbverlauf.SelectBereich.Marker3)
							Ret.BeginnPos=Mark3.MarkerPos;
						else 
							Ret.BeginnPos=Mark4.MarkerPos;
						
						//welcher marker ist an den Farbverlauf geknüpft
						if(BereichHigh.SelectEndPos==Farbverlauf.SelectBereich.Marker1)
							Ret.EndPos=Mark1.MarkerPos;
						else  if(BereichHigh.SelectEndPos==Farbverlauf.SelectBereich.Marker2)
							Ret.EndPos=Mark2.MarkerPos;
						else if(BereichHigh.SelectEndPos==Farbverlauf.SelectBereich.Marker3)
							Ret.EndPos=Mark3.MarkerPos;
						else 
							Ret.EndPos=Mark4.MarkerPos;
						//ist der wert im bereich?
						if(Value>=Ret.BeginnPos && Value <=Ret.EndPos)
						{
							Ret.BeginnColor=BereichHigh.BeginnColor;
							Ret.EndColor=	BereichHigh.EndColor;
							return Ret;
						}

						//welcher marker ist an den Farbverlauf geknüpft
						if(BereichOver.SelectBeginnPos==Farbverlauf.SelectBereich.Marker1)
							Ret.BeginnPos=Mark1.MarkerPos;
						else  if(BereichOver.SelectBeginnPos==Farbverlauf.SelectBereich.Marker2)
							Ret.BeginnPos=Mark2.MarkerPos;
						else if(BereichOver.SelectBeginnPos==Farbverlauf.SelectBereich.Marker3)
							Ret.BeginnPos=Mark3.MarkerPos;
						else 
							Ret.BeginnPos=Mark4.MarkerPos;
						
						// Over's upper edge always comes from its stored EndPos, never from a
						// marker.
						Ret.EndPos=BereichOver.EndPos;
						//ist der wert im bereich?
						if(Value>=Ret.BeginnPos && Value <=Ret.EndPos)
						{
							Ret.BeginnColor=BereichOver.BeginnColor;
							Ret.EndColor=	BereichOver.EndColor;
							return Ret;
						}

						#endregion
					}
					else
						Ret=BereichOver;
				}
				// Reached from the numeric branch, from a partly linked setup where Over is used
				// for any value, or when a fully linked setup finds no range holding the value, in
				// which case Ret keeps Over's positions with the default black colours.
				return Ret;
			}

		}
		#endregion
		#region Markerklasse
		/// <summary>
		/// im prizip ein sehr alter bekannter :o)
		/// dient dazu einen zeiger auf den bar graph zu legen
		/// ist diese Klasse
		/// </summary>
		[Serializable()]
		[TypeConverter(typeof(ExpandableObjectConverter)),Browsable(true)]
		public class Marker
		{
			/// <summary>
			/// Position in value units; drawMarkers maps it to pixels through CalculateZoom just
			/// like the bar end.
			/// </summary>
			private int m_MarkerPos=0;
			private bool m_MarkerView=false;
			private Color m_MarkerColor=Color.Black;
			/// <summary>
			/// Raised by each setter only when the stored value really changes; BarGraph's MarkerN
			/// accessors read it to call Invalidate and then clear it.
			/// </summary>
			public bool ValueChange=false;
			
			[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
			[RefreshProperties(RefreshProperties.All),
			Description("Position des Markers in bezug auf den Anzeigewert")]
			public int MarkerPos
			{
				get
				{
					return m_MarkerPos;
				}
				set
				{
					// The old value is kept so that assigning the same position again leaves
					// ValueChange untouched.
					int m=m_MarkerPos;
					m_MarkerPos=value;
					if(m!=m_MarkerPos)
						ValueChange=true;
				}
			}
			[DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
			RefreshProperties(RefreshProperties.All),
			Description("Marker Anzeige ein/ausschalten")]
			public bool MarkerView
			{
				get
				{
					return m_MarkerView;
				}
				set
				{
					bool m=m_MarkerView;
					m_MarkerView=value;
					if(m!=m_MarkerView)
						ValueChange=true;
				}
			}
			[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)
			,RefreshProperties(RefreshProperties.All),
			Description("Farbe des Markers")]
			public Color MarkerColor
			{
				get
				{
					return m_MarkerColor;
				}
				set
				{
					Color m=m_MarkerColor;
					m_MarkerColor=value;
					if(m!=m_MarkerColor)
						ValueChange=true;
				}
			}
		}
		#endregion
		#region Beschriftungs Klassen
		/// <summary>
		/// Beschriftung einer bestimmte pos mit font und farbe
		/// ist diese klasse
		/// </summary>
		[Serializable()]
		[TypeConverter(typeof(ExpandableObjectConverter)),Browsable(true)]
		public class Beschriftung
		{
			/// <summary>
			/// Pos is in value units; drawBar maps it through CalculateZoom to place the label
			/// beside the bar.
			/// </summary>
			private int m_Pos=0;
			private string m_Text="";
			private Font m_TextFont=new Font("Microsoft Sans Serif",8.25f,FontStyle.Regular,GraphicsUnit.Point,((Byte)(0)));
			private Color m_FontColor=System.Drawing.Color.Black;
			[DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
			RefreshProperties(RefreshProperties.All),
			Description("Position des Textes in bezug auf den Anzeigewert")]
			public int Pos
			{
				get
				{
					return m_Pos;
				}
				set
				{
					m_Pos=value;
				}
			}
			[DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
			RefreshProperties(RefreshProperties.All),
			Description("Text der angezeigt werden soll")]
			public string Text
			{
				get
				{
					return m_Text;
				}
				set
				{
					m_Text=value;
				}
			}
			[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)
			,RefreshProperties(RefreshProperties.All),
			Description("Schriftstyle des Textes")]
			public Font TextFont
			{
				get
				{
					return m_TextFont;
				}
				set
				{
					m_TextFont=value;
				}
			}
			[DesignerSerializationVisibility(DesignerSerializationVisibility.Content),
			RefreshProperties(RefreshProperties.All),
			Description("Farbe des Textes")]
			public Color FontColor
			{
				get
				{
					return m_FontColor;
				}
				set
				{
					m_FontColor=value;
				}
			}
		}
		/// <summary>
		/// ist ein array mit den Beschriftungen welches als über den designer
		/// bedient werden kan
		/// </summary>
		[Serializable]
		[TypeConverter(typeof(ExpandableObjectConverter)),Browsable(true)]
		public class TextArray:CollectionBase
		{
			/// <summary>
			/// Typed indexer over CollectionBase.List; drawBar reads the labels through it by
			/// index, in insertion order.
			/// </summary>
			[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
			public Beschriftung this[int index]
			{
				get{return  (Beschriftung) List[index]; }
				set{List[index]=value;}
			}
			[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
			public int Add(Beschriftung value) 
			{
				// Returns the index at which the label was appended.
				return(List.Add(value)); 
			}
			[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
			public int IndexOf(Beschriftung value) 
			{
				return(List.IndexOf(value)); 
			}
			[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
			public void Insert(int index, Beschriftung value) 
			{
				List.Insert(index, value); 
			}
			[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
			public void Remove(Beschriftung value) 
			{
				List.Remove(value); 
			}
			[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
			public bool Contains(Beschriftung value) 
			{
				return(List.Contains(value));
			}
		}
		#endregion
		#region Property Felder
		/// <summary>
		/// Created together with the control, so drawMarkers and SelectFarbBereich have marker and
		/// range objects to read from the first paint on.
		/// </summary>
		private Marker m_Marker1=new Marker();
		private Marker m_Marker2=new Marker();
		private Marker m_Marker3=new Marker();
		private Marker m_Marker4=new Marker();
		private	Farbverlauf	m_ColorLow=new Farbverlauf();
		private	Farbverlauf	m_ColorGood=new Farbverlauf();
		private	Farbverlauf	m_ColorHigh=new Farbverlauf();
		private	Farbverlauf	m_ColorOver=new Farbverlauf();

		/// <summary>
		/// The Value, Minimum and Maximum setters together with PerformStep and Increment keep
		/// Minimum &lt;= Value &lt;= Maximum.
		/// </summary>
		private int m_Value = 50;
		private int m_Minimum = 0;
		private int m_Maximum = 100;
		/// <summary>
		/// Added by PerformStep; a negative Step moves the bar down, still clamped at Minimum.
		/// </summary>
		private int m_Step = 10;
		/// <summary>
		/// MarkerWidth, SkaleWidth and TextWidth are percentages of the control's width in vertical
		/// mode and of its height in horizontal mode.
		/// </summary>
		private int m_MarkerWidth = 20;
		private bool m_SkaleEnable;
		private bool m_LinesEnable=false;
		private Color m_LinesColor=Color.Black;
		/// <summary>
		/// LinesFrequence and SkaleFrequence split the full control length into that many equal
		/// steps; drawBar divides by them, so they must be non-zero while lines or scale are
		/// switched on.
		/// </summary>
		private int m_LinesFrequence=10;
		private int m_SkaleFrequence=10;
		private int m_SkaleWidth=10;
		/// <summary>
		/// The zoom pairs pin a value to a percentage of the bar length, by default value 20 at 15%
		/// and value 55 at 70%; they take effect only while m_SkaleZoomEnable is set.
		/// </summary>
		private int m_SkaleZoomBeginnValue=20;
		private int m_SkaleZoomBeginnPos=15;
		private int m_SkaleZoomEndValue=55;
		private int m_SkaleZoomEndPos=70;
		private Color m_SkaleColor=Color.Black;
		private	bool m_SkaleZoomEnable=false;
		private Color m_BarColor=Color.Blue;
		private Styles m_Style=Styles.Solid;
		private Ausrichtung m_Ausrichtung=Ausrichtung.Vertical;
		private Color m_BorderColor=Color.Black;
		private bool m_BorderEnable=false;
		private	TextArray m_TextListe =new TextArray();
		private	bool m_TextEnable=false;
		private int m_TextWidth=10;
		/// <summary>
		/// Applied as alpha to the bar, border, grid lines, scale, labels and markers, but not to
		/// BarInnerColor.
		/// </summary>
		private byte m_BarAlpha=255;
		/// <summary>
		/// Fill behind the bar inside the frame, drawn only when the border is enabled.
		/// </summary>
		private Color m_BarInnerColor=Color.FromArgb(255,255,220);
	

		
		#endregion

		/// <summary>
		/// Erforderliche Designervariable.
		/// </summary>
		private System.ComponentModel.Container components = null;
		
		[RefreshProperties(RefreshProperties.All),
		Description("VerticalProgressBar Maximum Value"), 
		Category("VerticalProgressBar")]
		public int Maximum
		{
			get
			{
				return m_Maximum;
			}
			set
			{
				// Lowering Maximum drags Minimum and Value down with it. Example: with Minimum 0
				// and Value 50, setting 30 leaves Value 30, and setting -5 makes Minimum and Value
				// -5 as well; only a changed Maximum repaints.
				int Temp=m_Maximum;
				m_Maximum = value;
				if(m_Maximum < m_Minimum)
					m_Minimum = m_Maximum;
				if(m_Maximum<m_Value)
					m_Value=m_Maximum;
				if (m_Maximum!=Temp)
					Invalidate();
			}
		}
		[Description("VerticalProgressBar Minimum Value"), 
		Category("VerticalProgressBar"),
		RefreshProperties(RefreshProperties.All)]
		public int Minimum
		{
			get
			{
				return m_Minimum;
			}
			set
			{
				// Mirror of Maximum: raising Minimum above Maximum or Value lifts them to the new
				// Minimum.
				int Temp=m_Minimum;
				m_Minimum = value;
				if(m_Minimum > m_Maximum)
					m_Maximum = m_Minimum;
				if(m_Minimum>m_Value)
					m_Value=m_Minimum;
				if (m_Minimum!=Temp)
				Invalidate();
			}
		}
		[Category("VerticalProgressBar"),
		Description("VerticalProgressBar Current Value, aktueller werd den der bar Graph anzeigt")]
		public int Value
		{
			get
			{
				return m_Value;
			}
			set
			{
				// Clamped into Minimum..Maximum; with Maximum 100, assigning 150 stores 100, and
				// if 100 was already stored no repaint is requested.
				int Temp=m_Value;
				m_Value = value;
				if(m_Value > m_Maximum)
					m_Value = m_Maximum;
				if(m_Value < m_Minimum)
					m_Value = m_Minimum;
				if(Temp!=m_Value)
					Invalidate();
			}
		}
		[Description("VerticalProgressBar Step, ist der schritt der gemacht wird wenn die Mehtode PerformStep() aufgerufen wird"), 
		Category("VerticalProgressBar"),
		RefreshProperties(RefreshProperties.All)]
		public int Step
		{
			get
			{
				return m_Step;
			}
			set
			{
				// No repaint here, since Step only affects later PerformStep calls.
				m_Step = value;
			}
		}
		[Category("VerticalProgressBar"),
		Description("VerticalProgressBar Farbe des Bar Graphen"),
		RefreshProperties(RefreshProperties.All)]
		public System.Drawing.Color BarColor
		{
			get
			{
				return m_BarColor;
			}
			set
			{
				m_BarColor=value;
				Invalidate();
			}
		}
		[Description("VerticalProgressBar Style"), 
		Category("VerticalProgressBar")]
		public Styles Style
		{
			get 
			{
				return m_Style;
			}
			set 
			{
				m_Style=value;
				Invalidate();
			}
		}
		[Category("VerticalProgressBar"),
		Description("VerticalProgressBar Ausrichtung, ist die ausrichtung des Bar Graphen, also Horizontal oder Vertikal")]
		public Ausrichtung BarAusrichtung
		{
			get
			{
				return m_Ausrichtung;
			}
			set
			{
				m_Ausrichtung=value;
				Invalidate();
			}
		}
		[Description("VerticalProgressBar Farbe vom rahmen"),
		Category("VerticalProgressBar"),
		RefreshProperties(RefreshProperties.All)]
		public Color BorderColor
		{
			get
			{
				return m_BorderColor;
			}
			set
			{
				m_BorderColor=value;
				Invalidate();
			}
		}
		[Description("VerticalProgressBar Rahmen enable/disable"),
		Category("VerticalProgressBar"),
		RefreshProperties(RefreshProperties.All)]
		public bool BorderEnable 
		{
			get
			{
				return m_BorderEnable;
			}
			set
			{
				m_BorderEnable=value;
				Invalidate();
			}
		}
		
		[Category("VerticalProgressBar"),
		RefreshProperties(RefreshProperties.All)
		,Description("VerticalProgressBar Element kann durchsichtig geschalten werden")]
		public byte BarAlpha
		{
			get
			{
				return m_BarAlpha;
			}
			set
			{
				byte Temp=m_BarAlpha;
				m_BarAlpha=value;
				if(Temp!=m_BarAlpha)
					Invalidate();
			}
		}
		[Category("VerticalProgressBar"),
		Description("VerticalProgressBar Farbe des Bar Graphen"),
		RefreshProperties(RefreshProperties.All)]
		public System.Drawing.Color BarInnerColor
		{
			get
			{
				return m_BarInnerColor;
			}
			set
			{
				m_BarInnerColor=value;
				Invalidate();
			}
		}		
		[Category("Skala"),
		Description("gibt an wie viele kleine teilstriche an dem graphen gezeichnet werden"),
		RefreshProperties(RefreshProperties.All)]
		public int SkaleFrequence 
		{
			get
			{
				return m_SkaleFrequence;
			}
			set
			{
				m_SkaleFrequence=value;
				Invalidate();
			}
		}
		[Category("Skala"),
		Description("breite der skala in % der breite vom steuerelement"),
		RefreshProperties(RefreshProperties.All)]
		public int SkaleWidth
		{
			get
			{
				return m_SkaleWidth;
			}
			set
			{
				m_SkaleWidth=value;
				if(m_SkaleWidth>99) 
					m_SkaleWidth=99;
				if(m_SkaleWidth<1)
					m_SkaleWidth=1;
				Invalidate();
			}
		}
		[Category("Skala"),
		Description("Wert an dem die  lineare auffweitung beginnt"),
		RefreshProperties(RefreshProperties.All)]
		public int SkaleZoomBeginnValue
		{
			get
			{
				return m_SkaleZoomBeginnValue;
			}
			set
			{
				m_SkaleZoomBeginnValue=value;
				Invalidate();
			}
		}
		[Category("Skala"),
		Description("Pos in % an welcher stelle der anfang der auffweitung beginnt"),
		RefreshProperties(RefreshProperties.All)]
		public int SkaleZoomBeginnPos
		{
			get
			{
				return m_SkaleZoomBeginnPos;
			}
			// Clamped to 0..100 percent of the bar length; nothing here keeps it below
			// SkaleZoomEndPos.
			set
			{
				m_SkaleZoomBeginnPos=value;
				if(m_SkaleZoomBeginnPos>100) 
					m_SkaleZoomBeginnPos=100;
				if (m_SkaleZoomBeginnPos<0)
					m_SkaleZoomBeginnPos=0;
				Invalidate();
			}
		}
		[Category("Skala"),
		Description("wert mit dem die aufweitung endet"),
		RefreshProperties(RefreshProperties.All)]
		public int SkaleZoomEndValue
		{
			get
			{
				return m_SkaleZoomEndValue;
			}
			set
			{
				m_SkaleZoomEndValue=value;
				Invalidate();
			}
		}
		[Category("Skala"),
		Description("Pos in % an wo der wert des endpunktest steht"),
		RefreshProperties(RefreshProperties.All)]
		public int SkaleZoomEndPos
		{
			get
			{
				return m_SkaleZoomEndPos;
			}
			set
			{
				m_SkaleZoomEndPos=value;
				if (m_SkaleZoomEndPos>100) 
					m_SkaleZoomEndPos=100;
				if(m_SkaleZoomEndPos<0)
					m_SkaleZoomEndPos=0;
				Invalidate();
			}
		}
		[Category("Skala"),
		Description("Skala an & abschalten"),
		RefreshProperties(RefreshProperties.All)]
		public bool SkaleEnable 
		{
			get
			{
				return m_SkaleEnable;
			}
			set
			{
				m_SkaleEnable=value;
				Invalidate();
			}
		}
		[Category("Skala"),
		Description("Skala an & abschalten"),
		RefreshProperties(RefreshProperties.All)]
		public Color SkaleColor 
		{
			get
			{
				return m_SkaleColor;
			}
			set
			{
				m_SkaleColor=value;
				Invalidate();
			}
		}
		[Category("Skala"),
		Description("Skala an & abschalten"),
		RefreshProperties(RefreshProperties.All)]
		public bool SkaleZoomEnable 
		{
			get
			{
				return m_SkaleZoomEnable;
			}
			set
			{
				m_SkaleZoomEnable=value;
				Invalidate();
			}
		}

		[Category("Marker"),
		Description("Einstellungen für Marker1"),
		RefreshProperties(RefreshProperties.All)]
		public Marker Marker1
		{
			// Reading the marker flushes its change flag: a pending sub-property edit causes one
			// Invalidate and the flag is cleared, so later reads do not repaint again.
			get
			{

				if(m_Marker1.ValueChange)
				{
					Invalidate();
					m_Marker1.ValueChange=false;
				}
				return m_Marker1;
			}
			set
			{
				// A replacement marker repaints only if its own ValueChange is already set; a new
				// Marker starts with the flag clear.
				m_Marker1=value;
				if(m_Marker1.ValueChange)
				{
					Invalidate();
					m_Marker1.ValueChange=false;
				}
			}
		}
		[Category("Marker"),
		Description("Einstellungen für Marker2"),
		RefreshProperties(RefreshProperties.All)]
		public Marker Marker2
		{
			get
			{
				// Same flush-and-clear handling as Marker1, applied to the second marker.
				if(m_Marker2.ValueChange)
				{
					Invalidate();
					m_Marker2.ValueChange=false;
				}
				return m_Marker2;
			}
			set
			{
				m_Marker2=value;
				if(m_Marker2.ValueChange)
				{
					Invalidate();
					m_Marker2.ValueChange=false;
				}
			}
		}
		[Category("Marker"),
		Description("Einstellungen für Marker3"),
		RefreshProperties(RefreshProperties.All)]
		public Marker Marker3
		{
			get
			{
				if(m_Marker3.ValueChange)
				{
					Invalidate();
					m_Marker3.ValueChange=false;
				}
				return m_Marker3;
			}
			set
			{
				m_Marker3=value;
				if(m_Marker3.ValueChange)
				{
					Invalidate();
					m_Marker3.ValueChange=false;
				}
			}
		}
		[Category("Marker"),
		Description("Einstellungen für Marker4"),
		RefreshProperties(RefreshProperties.All)]
		public Marker Marker4
		{
			get
			{
				if(m_Marker4.ValueChange)
				{
					Invalidate();
					m_Marker4.ValueChange=false;
				}
				return m_Marker4;
			}
			set
			{
				m_Marker4=value;
				if(m_Marker4.ValueChange)
				{
					Invalidate();
					m_Marker4.ValueChange=false;
				}
			}
		}

		[Description("VerticalProgressBar Breite, gibt an wie viel % des steuerelemnets der breite der bar graph gezeichnet wird, " +
		 "der rest ist für die skalenstriche"), Category("Marker")]
		public int MarkerWidth
		{
			get
			{
				return m_MarkerWidth;
			}
			set
			{
				// Clamped to 1..99 percent so the marker strip neither vanishes nor takes the
				// whole control on its own.
				m_MarkerWidth = value;
				if (m_MarkerWidth < 1)
					m_MarkerWidth = 1;
				if (m_MarkerWidth > 99)
					m_MarkerWidth = 99;
				Invalidate();
			}
		}
		[Description("Schaltet linien im bargraph ein"),
		Category("Lines"),
		RefreshProperties(RefreshProperties.All)]
		public bool LinesEnable
		{
			get
			{
				return m_LinesEnable;
			}
			set
			{
				m_LinesEnable=value;
				Invalidate();
			}
		}

		[Description("Stellt die farbe der linien ein"), 
		Category("Lines"),
		RefreshProperties(RefreshProperties.All)]
		public Color LinesColor
		{
			get
			{
				return m_LinesColor;
			}
			set
			{
				m_LinesColor=value;
				Invalidate();
			}
		}

		[Description("Stellt sie anzahl der linien ein"), 
		Category("Lines"),
		RefreshProperties(RefreshProperties.All)]
		public int LinesFrequence
		{
			get
			{
				return m_LinesFrequence;
			}
			set
			{
				m_LinesFrequence=value;
				Invalidate();
			}
		}
		[Description("Beschriftung Ein/Ausschalten"),
		Category("Text"),
		RefreshProperties(RefreshProperties.All)]
		public bool TextEnable
		{
			get
			{
				return m_TextEnable;
			}
			set
			{
				m_TextEnable=value;
				Invalidate();
			}
		}
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[Description("Stellt die Texte für die beschriftung ein(müssen hinzugefügt werden)"), 
		Category("Text")
		,RefreshProperties(RefreshProperties.All)]
		public	TextArray TextListe
		{
			get
			{
				return m_TextListe;
			}
			set
			{
				m_TextListe=value;
				Invalidate();
			}
		}
		[RefreshProperties(RefreshProperties.All),
		Description("Breite für die beschriftung einstellen (in % vom steuerelement)"),
		Category("Text")]
		public int TextWidth
		{
			get
			{
				return m_TextWidth;
			}
			set
			{
				// Repaints only when the clamped width differs, so assigning 150 twice repaints at
				// most once.
				int Temp=m_TextWidth;
				m_TextWidth=value;
				if(m_TextWidth<1)
					m_TextWidth=1;
				if(m_TextWidth>99)
					m_TextWidth=99;
				if(Temp!=m_TextWidth)
				Invalidate();
			}
		}
		[RefreshProperties(RefreshProperties.All),
		Description("ist der farbverlauf von minimum bis Low"),Category("Farbverlauf")]
		public Farbverlauf ColorLow
		{
			get
			{
				// Every read requests a repaint, so edits made to the returned range's members
				// appear once the property is read again.
				Invalidate();
				return m_ColorLow;
			}
			set
			{
				m_ColorLow=value;
				Invalidate();
			}
		}
		[RefreshProperties(RefreshProperties.All),
		Description("ist der farbverlauf von Low bis max"),Category("Farbverlauf")]
		public Farbverlauf ColorGood
		{
			get
			{
				Invalidate();
				return m_ColorGood;
			}
			set
			{
				m_ColorGood=value;
				Invalidate();
			}
		}
		[RefreshProperties(RefreshProperties.All),
		Description("ist der farbverlauf von max bis alarm"),Category("Farbverlauf")]
		public Farbverlauf ColorHigh
		{
			
			get
			{
				Invalidate();
				return m_ColorHigh;
			}
			set
			{

				m_ColorHigh=value;
				Invalidate();
			}
		}
		[RefreshProperties(RefreshProperties.All),
		Description("ist der farbverlauf von alarm bis ende der skala"),
		Category("Farbverlauf")]
		public Farbverlauf ColorOver
		{


			get
			{
				Invalidate();
				return m_ColorOver;
				
			}
			set
			{
				m_ColorOver=value;
				Invalidate();
			}
		}

		public void PerformStep()
		{
			// Updates the field directly instead of going through Value, clamps the same way and
			// always repaints, even when the value was already at a limit.
			m_Value += m_Step;
			if(m_Value > m_Maximum)
				m_Value = m_Maximum;
			if(m_Value < m_Minimum)
				m_Value = m_Minimum;
			Invalidate();
		}
		public void Increment(int value)
		{
			// Same as PerformStep with a caller-given amount; a negative amount moves the bar back
			// toward Minimum.
			m_Value += value;
			if(m_Value > m_Maximum)
				m_Value = m_Maximum;
			if(m_Value < m_Minimum)
				m_Value = m_Minimum;
			Invalidate();
		}/// <summary>
		/// errechnet je nach gebiet die richte pos für die skala berlick bis beginn und von beginn bis end
		/// ist diese Methode
		/// </summary>
		
		private int CalculateZoom(int Value)
		{
			// Returns a pixel offset from the bar start along the control's height in vertical
			// mode or width in horizontal mode; callers flip it for vertical drawing. Every step
			// uses integer division, which truncates.
			int length;
			int NewPos=0;
			if(BarAusrichtung==Ausrichtung.Vertical)
				length	   =Height;
			else
				length	   =base.Width;

			if(m_SkaleZoomEnable)
			{
				// First zone: Minimum..SkaleZoomBeginnValue fills the first SkaleZoomBeginnPos
				// percent. Example with length 120 and the defaults: the zone is 18 px, so Value
				// 10 maps to 10*18/20 = 9.
				if(Value<m_SkaleZoomBeginnValue) // der wert ist im ersten bereich
				{
					
					int OffsetSize;			
					OffsetSize=length*m_SkaleZoomBeginnPos/100;
					
					// The first zone scales Value-Minimum, so it starts at the bar start like the
					// linear mapping.
					NewPos=(Value-m_Minimum)*OffsetSize/(m_SkaleZoomBeginnValue-m_Minimum);  //newpost um den offset ohne die ersten x % berechnen
				}
				else if(Value>m_SkaleZoomEndValue)	  //im letzten bereich
				{
					int OffsetSize;
					
					// Last zone: values above SkaleZoomEndValue share the last (100 -
					// SkaleZoomEndPos) percent. Example: length 120 and EndPos 70 give 36 px, so
					// Value 80 with Maximum 100 maps to (80-55)*36/45 = 20, plus 84 = 104.
					OffsetSize=length-(length*m_SkaleZoomEndPos/100);
					
					NewPos=((Value-m_SkaleZoomEndValue)*OffsetSize/(m_Maximum-m_SkaleZoomEndValue));
					NewPos=NewPos+(length-OffsetSize);
				}
				else								//im bereich
				{
					int OffsetSize1;				//erster offset
					int OffsetSize2;				//zweiter offset...
					int middleSize;
				
					// Middle zone, which includes both boundary values, fills what the outer zones
					// leave: 120 - 36 - 18 = 66 px, so Value 40 maps to (40-20)*66/35 = 37, plus
					// 18 = 55. At both boundaries it meets the outer zones' edges, so the mapping
					// is continuous.
					OffsetSize1=length*m_SkaleZoomBeginnPos/100;					//größe der ersten zone
				
					OffsetSize2=length-(length*m_SkaleZoomEndPos/100); 			//größe der zweiten zone, noch um den anfang 
				
			
					middleSize=length-OffsetSize2-OffsetSize1;   			//temporärer wert abzüglich aller zonen
				
					NewPos=(Value-m_SkaleZoomBeginnValue)*(middleSize)/(m_SkaleZoomEndValue-m_SkaleZoomBeginnValue) ;
					NewPos=NewPos+OffsetSize1;		//und dazu den offset vom anfang aufaddiert
				
				}
			}
			else  //linear sonst
			{
				// Linear case: Value 50 over 0..100 on 120 px gives 60; drawBar raises Maximum
				// when it equals Minimum before calling this.
				NewPos =(Value-m_Minimum)*(length)/(m_Maximum-m_Minimum);			
			}
			return NewPos;

		}
		/// <summary>
		/// draw den Bar Graph
		/// </summary>
		private void drawBar(System.Drawing.Graphics dc)
		{

			if(m_Value==0)
				m_Value=0;
			// Forces a non-zero range for CalculateZoom's linear division; this changes the stored
			// Maximum itself, not just the painted one.
			if(m_Minimum==m_Maximum)
				m_Maximum++;
			int width,height,offsetX,offsetY;
			int indentX,indentY,markerwidth,skaleWidth,textWidth;
			int markerheight;
			if(BarAusrichtung==Ausrichtung.Vertical)
			{
				// Vertical layout from left to right: text strip, scale strip, bar, and a marker
				// strip at the right edge that is always reserved. Example: width 100 with marker
				// 20%, scale 10% and text 10% all on gives offsetX 20 and a bar width of 60.
				markerwidth=(base.Width*m_MarkerWidth)/100;
				skaleWidth=(base.Width*m_SkaleWidth)/100;
				textWidth=(base.Width*m_TextWidth)/100;
				offsetX=0;
				
				if(m_TextEnable)
					offsetX+=textWidth;
				if(m_SkaleEnable)
					offsetX+=skaleWidth;

				width=base.Width-markerwidth;
				if(m_TextEnable)
					width-=textWidth;
				if(m_SkaleEnable)
					width-=skaleWidth;
				// The bar's pixel length follows the value; starting it at Height minus that
				// length makes it grow upward from the bottom.
				height=CalculateZoom(m_Value);

				offsetY=base.Height-height;
			}
			else
			{
				// Horizontal layout from top to bottom: bar, marker strip, text strip; the bar
				// starts at the top left and its length along x follows the value, and the scale
				// width is not subtracted here.
				markerheight=(base.Height*MarkerWidth)/100;
				textWidth =(base.Height*m_TextWidth)/100;
				height=base.Height-markerheight-1;
				if(m_TextEnable)
					height-=textWidth;
				offsetX=0;
				offsetY=0;
				width  =CalculateZoom(m_Value);
			}
			


			Rectangle rect;
			Rectangle rect2;


			if(m_BorderEnable)
			{
			
				rect=new Rectangle();
				rect2=new Rectangle();
				// The frame covers the full height of the bar column, and the bar is then shrunk
				// by one pixel on each side so it stays inside the frame.
				if(BarAusrichtung==Ausrichtung.Vertical)
				{
					rect.X=offsetX;
					rect.Y=0;;
					rect.Width=width-1;
					rect.Height=base.Height-1;
					
					offsetX=rect.X+1;		
					offsetY=offsetY+1;
					height=height-2;
					width=rect.Width-1;
				}
				else
				{
					// The frame covers the full width above the marker strip, and the bar is moved
					// in by one pixel and shortened to fit inside it.
					rect.X=0;
					rect.Y=0;
					rect.Height=height-1;
					rect.Width=base.Width-1;
					height=rect.Height-1;
					offsetY=rect.Y+1;
					offsetX=rect.X+1;
					width=width-2;
				}
				// Frame first, inner fill next, so the bar painted afterwards lies on top of
				// BarInnerColor; the fill keeps that colour's own alpha instead of BarAlpha.
				dc.DrawRectangle(new Pen(Color.FromArgb(m_BarAlpha,BorderColor),1),rect);
				rect2.X=rect.X+1;
				rect2.Y=rect.Y+1;
				rect2.Height=rect.Height-2;
				rect2.Width=rect.Width-2;
				dc.FillRectangle(new SolidBrush(m_BarInnerColor),rect2);
		}
		// Since every Styles name equals Solid, this branch runs for every named style.
		if(m_Style==Styles.Solid)
		{
			drawSolidBar(dc,offsetX,offsetY,width,height);
		}
			if(LinesEnable)
			{
				Color mycolor;
				Point OldPoint;
				Point OldPoint2;
				int cur;

				mycolor=m_LinesColor;
				if(BarAusrichtung==Ausrichtung.Vertical)
				{
					// Only grid lines inside the filled part are drawn: cur counts how many of the
					// LinesFrequence equal steps of the full height fit in the bar. Example:
					// Height 120, frequency 10 and bar height 60 give cur 5, so lines at y 120,
					// 108, 96, 84, 72 and 60 across the bar width.
					cur=height*m_LinesFrequence/base.Height;
					for(int i=0;i<=cur;i++)
					{
						OldPoint=new Point(offsetX,base.Height-base.Height*i/m_LinesFrequence);
						OldPoint2=new Point(offsetX+width-1,base.Height-(base.Height*i/m_LinesFrequence));
						dc.DrawLine(new Pen(Color.FromArgb(m_BarAlpha,mycolor),1),OldPoint,OldPoint2);
					}
				}
				else //Horizontal
				{
					// Horizontal counterpart: vertical lines at x = Width*i/LinesFrequence from
					// the bar's top edge down to its height, for as many steps as fit in the bar
					// length.
					cur=width*m_LinesFrequence/base.Width;
					for(int i=0;i<=cur;i++)
					{
						OldPoint=new Point((base.Width*i/m_LinesFrequence),offsetY);
						OldPoint2=new Point((base.Width*i/m_LinesFrequence),height);
						dc.DrawLine(new Pen(Color.FromArgb(m_BarAlpha,mycolor),1),OldPoint,OldPoint2);
					}
				}
				
			}
			if(m_SkaleEnable)
			{
				Color myColor;
				Point DashPoint;
				Point DashPoint2;
				myColor=m_SkaleColor;
			
				if(BarAusrichtung==Ausrichtung.Vertical)
				{
					int  length;
				
					// Tick length is the scale strip width less one pixel, and ticks start after
					// the text strip when text is switched on.
					length=(base.Width*m_SkaleWidth)/100;
					length--;


					indentX=0;
					if(m_TextEnable)
						indentX+=((base.Width*m_TextWidth)/100);

					// indentY works as a countdown that is 0 at i = 0, 4, 8 and so on, where the
					// tick spans the full strip; the others start at the strip's middle. Ticks are
					// spaced evenly over the full height and do not pass through CalculateZoom.
					indentY=0;

					for(int i=0;i<=m_SkaleFrequence;i++)
					{
						
						DashPoint=new Point(indentX+length/2,base.Height-(base.Height*i/m_SkaleFrequence));
						DashPoint2=new Point(indentX+length,base.Height-(base.Height*i/m_SkaleFrequence));

						if(indentY==0)
						{
							indentY=4;
							DashPoint.X=indentX;
						
						}
					

						indentY--;
					
						dc.DrawLine(new Pen(Color.FromArgb(m_BarAlpha,myColor),1),DashPoint,DashPoint2);
					}

				}
				else	//horizontal
				{

				
					// Horizontal ticks hang down from the top of the marker strip; the same
					// countdown makes every fourth tick full length and the rest half length, and
					// the minus one keeps the last tick at x = Width - 1 inside the control.
					int dash=0;
					int  length;
					int locMarkWidth;
					length=(base.Height*m_SkaleWidth)/100;
					length--;
					locMarkWidth=(base.Height*MarkerWidth)/100;
					indentY=base.Height-locMarkWidth;
					if(m_TextEnable)
						indentY-=((base.Height*m_TextWidth)/100);
				
					dash=0;
					for(int i=0;i<=m_SkaleFrequence;i++)
					{
						
						DashPoint=new Point(base.Width*i/m_SkaleFrequence-1,indentY);
						DashPoint2=new Point(base.Width*i/m_SkaleFrequence-1,indentY+length/2);
			
						if(dash==0)
						{
							dash=4;

							DashPoint2.Y=indentY+length;
						}
					

						dash--;
					
						dc.DrawLine(new Pen(Color.FromArgb(m_BarAlpha,myColor),1),DashPoint,DashPoint2);
					}

				}

			
			}
			// Labels are drawn whenever the list has entries; TextEnable only reserves the strip
			// width in the layout.
			int labelCount;
			labelCount=m_TextListe.Count;
			if(labelCount>0)
			{
				for (int i=0; i<labelCount;i++)
				{
					Beschriftung mytext;
					mytext=m_TextListe[i];
					if(BarAusrichtung==Ausrichtung.Vertical)
					{
						int y;
						// The label's value is mapped and flipped like the bar, then raised by
						// half the font's Size to centre it roughly on that position; vertical
						// labels sit at x = 0 in the left text strip.
						y=base.Height-CalculateZoom(mytext.Pos);
						y-=((int)mytext.TextFont.Size/2);
						
						dc.DrawString(mytext.Text,mytext.TextFont,new SolidBrush(Color.FromArgb(m_BarAlpha,mytext.FontColor)),0,y);
					}
					else
					{
						int pos;
						pos=CalculateZoom(mytext.Pos);
						pos-=((int)mytext.TextFont.Size/2);
						int lay;
						// Horizontal labels sit at the top of the bottom text strip, shifted left
						// by half the font Size.
						lay=(base.Height*m_TextWidth)/100;
						dc.DrawString(mytext.Text,mytext.TextFont,new SolidBrush(Color.FromArgb(m_BarAlpha,mytext.FontColor)),pos,base.Height-lay);
					}
				}

			}
			
		

		}
		/// <summary>
		/// zeichnet den bar graph so dass der Farbverlauf immer an den grenzen anfängt und endet
		/// </summary>
		private void drawSolidBar(System.Drawing.Graphics dc, int x, int y, int width, int height)
		{
			// The bar is filled with one colour, the one the current value has within its range,
			// not a gradient along the bar: SelectFarbBereich picks the range, then BerechneKanal
			// interpolates R, G and B separately.
			BerechneFarbverlauf myFarbverlauf=new BerechneFarbverlauf();
			Farbverlauf myBereich=new Farbverlauf();
			myBereich=myFarbverlauf.SelectFarbBereich(m_ColorLow,
				m_ColorGood,
				m_ColorHigh,
				m_ColorOver,
				Value,
				m_Marker1,
				m_Marker2,
				m_Marker3,
				m_Marker4);
			int Farbanteil1;
			int Farbanteil2;
			int Farbanteil3;
			Farbanteil1=myFarbverlauf.BerechneKanal(myBereich.BeginnColor.R,
				myBereich.EndColor.R,
				myBereich.BeginnPos,
				myBereich.EndPos,
				Value);
			Farbanteil2=myFarbverlauf.BerechneKanal(myBereich.BeginnColor.G,
				myBereich.EndColor.G,
				myBereich.BeginnPos,
				myBereich.EndPos,
				Value);
			Farbanteil3=myFarbverlauf.BerechneKanal(myBereich.BeginnColor.B,
				myBereich.EndColor.B,
				myBereich.BeginnPos,
				myBereich.EndPos,
				Value);
			
			// Color.FromArgb here replaces the computed colour's alpha with BarAlpha.
			dc.FillRectangle(new SolidBrush(Color.FromArgb(m_BarAlpha,Farbanteil1,Farbanteil2,Farbanteil3)),x,y,width,height);

		}
		/// <summary>
		/// draw die Marker wenn gewollt
		/// </summary>
		private void drawMarkers(System.Drawing.Graphics dc)
		{
			// Only BerechneMarker's horizontal branch reads markerAreaHeight, as the lower edge of
			// the marker strip.
			Point[] Dreieck=new Point[3];
			int markerAreaHeight;
			// markerAreaHeight is passed as the marker area size. It is the height less the text strip, which
			// is the space the markers have in horizontal mode.
			markerAreaHeight=base.Height;
			if(TextEnable)
					markerAreaHeight-=((base.Height*m_TextWidth)/100);

			if(m_Marker1.MarkerView)
			{
				int Marker;
				// Markers share CalculateZoom with the bar, so a marker lines up with the bar end
				// when the values match; in vertical mode the position is flipped to count from
				// the bottom.
				Marker=CalculateZoom(m_Marker1.MarkerPos);
				if (BarAusrichtung==Ausrichtung.Vertical)
				Marker=base.Height-Marker;
				Dreieck=BerechneMarker(
					m_Ausrichtung,
					markerAreaHeight,
					MarkerWidth,
					Marker,
					0);
				drawMarker(dc,Dreieck,Color.FromArgb(m_BarAlpha,m_Marker1.MarkerColor));
			}
			if(m_Marker2.MarkerView)
			{
				int Marker;
				Marker=CalculateZoom(m_Marker2.MarkerPos);
				if (BarAusrichtung==Ausrichtung.Vertical)
				Marker=base.Height-Marker;
				Dreieck=BerechneMarker(
					m_Ausrichtung,
					markerAreaHeight,
					MarkerWidth,
					Marker,
					0);
			
				drawMarker(dc,Dreieck,Color.FromArgb(m_BarAlpha,m_Marker2.MarkerColor));
			}
			if(m_Marker3.MarkerView)
			{
				int Marker;
				Marker=CalculateZoom(m_Marker3.MarkerPos);
				if (BarAusrichtung==Ausrichtung.Vertical)
				Marker=base.Height-Marker;
				Dreieck=BerechneMarker(
					m_Ausrichtung,
					markerAreaHeight,
					MarkerWidth,
					Marker,
					0);
				drawMarker(dc,Dreieck,Color.FromArgb(m_BarAlpha,m_Marker3.MarkerColor));
			}
			if(m_Marker4.MarkerView)
			{
				int Marker;
				Marker=CalculateZoom(m_Marker4.MarkerPos);
				if (BarAusrichtung==Ausrichtung.Vertical)
				Marker=base.Height-Marker;
				Dreieck=BerechneMarker(
					m_Ausrichtung,
					markerAreaHeight,
					MarkerWidth,
					Marker,
					0);

				drawMarker(dc,Dreieck,Color.FromArgb(m_BarAlpha,m_Marker4.MarkerColor));
				
			}
			

		}

		private void drawMarker(Graphics dc,Point[] Dreieck,Color MarkerColor)
		{
			SolidBrush MarkBrush=new SolidBrush(Color.FromArgb(m_BarAlpha,MarkerColor));
			dc.FillPolygon(MarkBrush,Dreieck);

		}
		/// <summary>
		/// berechnet das Marker-Dreieck im Markerstreifen, die Spitze zeigt auf den Balken
		/// </summary>
		private Point[] BerechneMarker(Ausrichtung richtung,int markerAreaHeight,int markerWidthPercent,int markerPos,int offset)
		{
			// Vertical example: width 100 at 20% gives strip 20 and half 10, so the tip is at (80,
			// pos) and the base runs along x 99 from pos-10 to pos+10. Horizontally the tip is at
			// (pos, markerAreaHeight-strip) and the base lies on row markerAreaHeight-1.
			int strip,half;
			if(richtung==Ausrichtung.Vertical)
			{
				// vertical: the strip is the right edge of the control, the tip points left
				strip=(base.Width*markerWidthPercent)/100;
				half=strip/2;
				return new Point[]{new Point(base.Width-strip,markerPos+offset),
					new Point(base.Width-1,markerPos+offset-half),
					new Point(base.Width-1,markerPos+offset+half)};
			}
			// horizontal: the strip lies below the bar and ends at markerAreaHeight, the tip points up
			strip=(base.Height*markerWidthPercent)/100;
			half=strip/2;
			return new Point[]{new Point(markerPos+offset,markerAreaHeight-strip),
				new Point(markerPos+offset-half,markerAreaHeight-1),
				new Point(markerPos+offset+half,markerAreaHeight-1)};
		}
		/// <summary>
		/// und berichnet sie wieder (in einer Hilfsklasse packen)
		/// berechent die anfangsposition
		/// ist diese Methode
		/// </summary>
		private int BarStartPixelPos(Ausrichtung Richt,int min,int max,int heigth,int width,int Wert)
		{
			// Scales Wert by the pixel length over max-min without subtracting min, then in
			// vertical mode flips it to count from the top. Example: min 0, max 100, height 120
			// and Wert 25 give 30 and then 90.
			int begin;
			if(Richt==Ausrichtung.Vertical)
			{
				begin=(Wert*heigth)/(max-min);
				begin=heigth-begin;
			}
			else
			{
				begin=(Wert*width)/(max-min);
			}
			return begin;
		
		}
		//Hier wird das Control gezeichnet
		protected override void OnPaint(System.Windows.Forms.PaintEventArgs e)
		{
			// The bar is painted before the markers so the triangles lie on top of it.
			Graphics dc = e.Graphics;
			drawBar(dc);
			drawMarkers(dc);
			base.OnPaint (e);
		}
		//Routine für Grössenänderung
		protected override void OnSizeChanged(EventArgs e)
		{
			base.OnSizeChanged (e);
			// Every layout value is derived from the current size, so a resize needs a full
			// repaint.
			Invalidate();
		}


		/// <summary>
		/// Calls InitializeComponent first, then sets the default 10 by 120 size; orientation
		/// starts as Vertical from the field default.
		/// </summary>
		public BarGraph()
		{
			// Dieser Aufruf ist für den Windows Form-Designer erforderlich.
			InitializeComponent();

			//Name festlegen
			this.Name = "VerticalProgressBar";
			//Größe festlegen
			this.Size = new System.Drawing.Size(10, 120);
			

		}

		/// <summary>
		/// Die verwendeten Ressourcen bereinigen.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// components is disposed only when it has been created; it starts as null.
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		#region Vom Komponenten-Designer generierter Code
		/// <summary>
		/// Erforderliche Methode für die Designerunterstützung.
		/// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
		/// </summary>
		private void InitializeComponent()
		{
			this.Name="VerticalProgressBar";
			this.Load+=new EventHandler(VerticalProgressBar_Load);
		}
		#endregion

		/// <summary>
		/// Empty handler that InitializeComponent attaches to the Load event.
		/// </summary>
		private void VerticalProgressBar_Load(object sender, EventArgs e)
		{
		
		}
	}
}
