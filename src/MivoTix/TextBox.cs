using System;
using System.Runtime.CompilerServices;
using System.ComponentModel;
using System.Windows.Forms;
using System.Drawing;

namespace MivoTix
{
  /// <summary>
  /// Erzeugt ein Textfeld, das die selektierte und farbig markierte Eingabe überprüft.
  /// </summary>
  /// <remarks>
  /// sonstige erweiterte Eigenschaften: die Texteingabe kann auf Ganzzahl oder Kommazahlen begrenzt werden und hat die Möglichkeit ein kleinen Slider darunter zu platzieren.<br>
  /// Der Slider erzeugt bei einem Klick ein 2. Fenster mit einem Trackbar. Beim Verlassen mit der Maus wird das Fenster geschlossen.
  /// </remarks>
	  [ToolboxBitmap(typeof(System.Windows.Forms.TextBox))]
  public class TextBox : System.Windows.Forms.TextBox
  {

    private NumEditType               m_inpType;
    private double                    m_Min;
    private double                    m_Max;
    /// <summary>
    /// Factor between the displayed value and the slider position: ValueInt = Value * SkaleFaktor,
    /// so 2.5 with factor 10 gives 25.
    /// </summary>
    private double                    m_Skale;
    private double                    m_Value;
    private int                       m_ValueInt;
    private int                       m_Digits;
    private bool                      m_SliderEnable;
    /// <summary>
    /// Set while the user edits. It blocks the Value and Text setters only when m_LockEnable is
    /// also set.
    /// </summary>
    private bool                      m_Lock;
    private bool                      m_LockEnable;
    private System.Drawing.Color      m_SliderColor;
    private System.Drawing.Color      m_BackColor1;
    private System.Drawing.Color      m_EditColor;
    private int                       m_SliderAlpha;
    private System.Windows.Forms.Button button1;
    private SliderForm                SliderFrm;

    private System.EventHandler         my_TextEditEnd;
    private System.EventHandler         my_TextEditStart;

    /// <summary>
    /// Art des erwarteten Inputs
    /// </summary>
    [Category("Behavior")]
    [Description("Sets the numeric type allowed")]
    public NumEditType InputType
    {
      get{return m_inpType;}
      set{m_inpType = value;}
    }
     /// <summary>
     /// Minimalwert des Wertes der angezeigt /eingestellet werden kann 
     /// </summary>
     [Category("Behavior")]
     [Description("Minimalwert des Wertes der angezeigt /eingestellet werden kann")]
     public double  Min
    {
      get{return m_Min;}
      set{m_Min = value;}
    }
     /// <summary>
     /// Maximalwert des Wertes der angezeigt /eingestellet werden kann 
     /// </summary>
     [Category("Behavior")]
     [Description("Maximalwert des Wertes der angezeigt /eingestellet werden kann")]
     public double Max
    {
      get{return m_Max;}	
      set{m_Max = value;}		
    }
     /// <summary>
     /// Skalierungsfaktor wie der wert angezeigt wird  
     /// </summary>
     [Category("Behavior")]
     [Description("Skalierungsfaktor wie der wert angezeigt wird")]
     public double  SkaleFaktor
     {   
       get{return m_Skale ;}
       set{m_Skale = value;}
     }
     /// <summary>
     /// Wert der als Text angezeigt wird  
     /// </summary>
     [Category("Behavior")]
     [Description("Wert der als Text angezeigt wird")]
     public double Value
    {
      get{return m_Value;}
      set
      {
        // Ignored while editing if locking is enabled; otherwise the value is clamped to Min..Max.
        // m_ValueInt is left unchanged.
        if (m_LockEnable )
          if (m_Lock) return;
        m_Value = value;
        if (m_Value < m_Min)m_Value = m_Min;
        if (m_Value > m_Max)m_Value = m_Max;

        // "F" plus Digits gives fixed-point text in the current culture: Digits 2 turns 3.14159
        // into "3.14".
        String formatter = "F" + m_Digits.ToString();
        if (m_inpType != NumEditType.Text)
          base.Text = m_Value.ToString(formatter);
      }
    }
    /// <summary>
    ///   Wenn das Elemnet Bearbeitet wird, kann kein Text oder Wert gesetzt werden
    /// </summary>
    [Category("Behavior")]
    [Description("Wenn das Elemnet Bearbeitet wird, kann kein Text oder Wert gesetzt werden")]
    public bool  LockEnable
    {
      get{return m_LockEnable;}
      set{m_LockEnable = value;}
    }

    /// <summary>
    /// Anzeigewert als Integer
    /// </summary>
    [Category("Behavior")]
    [Description("Anzeigewert als Integer")]
    public int ValueInt
    {
      get{return m_ValueInt;}
      set
      {
        // Ignored while editing if locking is enabled, as Value is.
        if (m_LockEnable )
          if (m_Lock) return;
        m_ValueInt = value;
        // Divides by the factor, so 25 with factor 10 gives 2.5. There is no Min/Max clamping
        // here, and a zero factor yields infinity or NaN.
        m_Value =  m_ValueInt/ m_Skale;
        String formatter = "F" + m_Digits.ToString();
        if (m_inpType != NumEditType.Text)
          base.Text = m_Value.ToString(formatter);
      }
    }
    /// <summary>
    /// Anzahl der Kommastellen
    /// </summary>
    [Category("Behavior")]
    [Description("Anzahl der Kommastellen")]
    public int Digits
    {
      get{return m_Digits;}
      set{m_Digits = value;}
    }
    /// <summary>
    /// Ist die Hintergrundfarbe beim editieren
    /// </summary>
    [Category("Behavior")]
    [Description("Ist die Hintergrundfarbe beim editieren")]
    public Color EditColor
    {
      get {return m_EditColor;}
      set {m_EditColor = value;}
    }
    /// <summary>
    /// Blendet den Knopf für den Slider ein oder aus
    /// </summary>
    [Category("Behavior")]
    [Description("Ist die Hintergrundfarbe beim editieren")]
    public bool SliderEnable
    {
      get {return m_SliderEnable;}
      set 
      {
        m_SliderEnable = value;
        if (m_SliderEnable)button1.Visible = true;
        else button1.Visible = false;
      }
    }
    /// <summary>
    /// Ist die Hintergrundfarbe des Sliders
    /// </summary>
    [Category("Behavior")]
    [Description("Ist die Hintergrundfarbe beim editieren")]
    public Color SliderColor
    {
      get {return m_SliderColor;}
      set {m_SliderColor = value;}
    }
    /// <summary>
    /// Ist die Hintergrundfarbe wenn nicht editiert wird
    /// </summary>
    [Category("Behavior")]
    [Description("Ist die Hintergrundfarbe wenn nicht editiert wird")]
    public Color BackColor1
    {
      get {return m_BackColor1;}
      set
      {
        m_BackColor1 = value;
        base.BackColor = value;
      }
    }
    /// <summary>
    /// Tranzparenz des Sliders 0-100%
    /// </summary>
    [Category("Behavior")]
    [Description("Tranzparenz des Sliders 0-100%")]
    public int SliderAlpha
    {    
      get {return m_SliderAlpha;}
      set
      {
        m_SliderAlpha = value;
        if (m_SliderAlpha < 0)m_SliderAlpha = 0;
        if (m_SliderAlpha > 100)m_SliderAlpha = 100;
        // The percentage maps to Opacity 0.0 to 1.0, so 70 gives 0.7.
        SliderFrm.Opacity = m_SliderAlpha/100.0;
      }
    }

    /// <summary>
    /// Event immer wenn die Bearbeitung des Textes beendet wurde
    /// </summary>
    public event System.EventHandler TextEditEnd  
    {
        // Synchronized accessors lock on the instance, so concurrent subscriptions do not lose
        // handlers.
        [MethodImplAttribute(MethodImplOptions.Synchronized)]
        add {  my_TextEditEnd += value;  }
        [MethodImplAttribute(MethodImplOptions.Synchronized)]
        remove  {  my_TextEditEnd -= value;  }
    }
    /// <summary>
    /// Event immer wenn geishlt wird, dass man etasas eingeben kann
    /// </summary>
    public event System.EventHandler TextEditStart
    {
        [MethodImplAttribute(MethodImplOptions.Synchronized)]
        add {  my_TextEditStart += value;  }
        [MethodImplAttribute(MethodImplOptions.Synchronized)]
        remove  {  my_TextEditStart -= value;  }
    }
    /// <summary>
    /// Liefert die Lock/Bearbeiten information ob z.B. ein Slider Bewegt wird 
    /// </summary>
    public bool Lock
    {
      get {return m_Lock;}
    }

    /// <summary>
    /// Angezeigter Text; wird nur übernommen, wenn er gültig ist und nicht gesperrt
    /// </summary>
    public override string Text
    {
      get {return base.Text;}
      set
      {
        // Text is taken only when valid and either unlocked or locking is disabled. Rejected text
        // is dropped without notice. IsValid also updates m_Value.
        if (!m_LockEnable || !m_Lock)
          if (IsValid(value,true)) base.Text = value;
      }
    }

    /// <summary>
    /// Ist der Konstruktor der System.Windows.Forms.TextBox
    /// </summary>
    public TextBox()
      : base()
    {
      m_inpType 		  = NumEditType.Integer;
      m_Min			      = 0;
      m_Max			      = 1000;
      m_Skale			    = 1;
      m_Value			    = 100;
      m_ValueInt		  = 100;
      m_Digits		    = 0;
      m_SliderEnable	= false;
      m_Lock			    = false;
      m_LockEnable	  = false;
      m_SliderColor 	= Color.FromKnownColor(KnownColor.Control);
      m_BackColor1	  = Color.FromKnownColor(KnownColor.Control);
      m_EditColor	    = Color.FromKnownColor(KnownColor.Wheat);
      m_SliderAlpha	  = 70;

      button1 = new System.Windows.Forms.Button();
      SliderFrm = new SliderForm();

      // An empty context menu replaces the standard one, so pasting goes through ProcessCmdKey,
      // where it is checked.
      ContextMenu			  = new ContextMenu();

      this.Controls.Add(button1);
      button1.Size		 = new System.Drawing.Size(Height*80/100,Height*80/100);
      button1.Location= new System.Drawing.Point(Width,0);
      button1.Text		 = ">";
      button1.BackColor 	= this.BackColor;
      button1.FlatStyle = FlatStyle.Flat;
      
      button1.MouseHover += new System.EventHandler(this.button1_MouseHover);
      button1.Click += new System.EventHandler(this.button1_Click);

      SliderFrm.trackBar1.Scroll += new System.EventHandler(this.TrackBarChange);
      SliderFrm.trackBar1.MouseLeave += new System.EventHandler(this.trackBar1_MouseLeave);
      SliderFrm.MouseLeave += new System.EventHandler(this.trackBar1_MouseLeave);

      BackColor = m_BackColor1;
    }

    /// <summary>
    /// Empty text is always valid. A lone "-" is valid only while typing, so a negative number can
    /// be started. A successful parse also stores the unclamped result in m_Value.
    /// </summary>
    private bool IsValid(String val,bool user)
    {
      bool ret = true;
      if ((val.Equals("")) | val.Equals(String.Empty)) return ret;
      if (user==true)
        if(val.Equals("-")) return ret;
      
      
      try
      {
        switch(m_inpType)
        {
          // Parsing follows the current culture, so the decimal separator depends on it.
          // Int32.Parse rejects "1.5" and values beyond Int32.
          case NumEditType.Double : m_Value = Double.Parse(val);break;
          case NumEditType.Integer : m_Value = Int32.Parse(val);break;
          case NumEditType.Text:break;
          // An unknown type throws and is caught below, so it counts as invalid.
          default:
            throw new System.ApplicationException();
        }
      }
      catch
      {
        ret = false;
      }
      return ret;
    }

    /// <summary>
    /// ProcessCmdKey wird benötigt um eingefügten Text (Strg+V, Umschalt+Einfg) zu prüfen
    /// </summary>
    /// <param name="msg"></param>
    /// <param name="keyData"></param>
    /// <returns></returns>
    protected override bool ProcessCmdKey(ref Message msg, Keys keyData)
    {
      // TextEditStart is raised only on the first key while unlocked; every command key then sets
      // the lock.
      if (my_TextEditStart!=null)
        if (!m_Lock) my_TextEditStart(this,new System.EventArgs());
      m_Lock = true;
      // A paste is checked on the text it would produce. Returning true swallows the key, so "12"
      // plus a pasted "a" never appears in an Integer field.
      if ((keyData == (Keys.Control|Keys.V))|keyData==(Keys.Shift|Keys.Insert))
      {
        System.Windows.Forms.IDataObject iData = Clipboard.GetDataObject();
        // A clipboard without text gives null, which the concatenation treats as empty.
        string  s1 = Text.Substring(0,SelectionStart) +
          (string) iData.GetData(DataFormats.Text) +
          Text.Substring(SelectionStart+SelectionLength);
        if (!IsValid(s1,true)) return true;
      }
      return base.ProcessCmdKey(ref msg, keyData);
    }

    /// <summary>
    /// Prüft und formatiert die Eingabe beim Verlassen des Elements
    /// und meldet das Ende der Bearbeitung
    /// </summary>
    /// <param name="e"></param>
    protected override void OnLeave(EventArgs e)
    {
      // On leave, numeric text that fails parsing is cleared, and any zero such as "-0" becomes
      // "0" before CheckText clamps and formats.
      if (this.Text != "")
      {
        if (m_inpType == NumEditType.Text) Text = base.Text;
        else
        {
          if (!IsValid(Text,false)) base.Text = "";
          else if (Double.Parse(Text) == 0) base.Text = "0";
        }



        CheckText();
      }
      else
        if (m_inpType != NumEditType.Text)
      {           
        // An empty numeric field becomes 0 and is then clamped, so with Min 5 it shows "5".
        Text = "0";
        CheckText();
      }

      BackColor = m_BackColor1;
     
      
      // While the mouse is over the slider button or trackbar, the edit is not ended here and the
      // lock stays, so opening the slider keeps the edit going.
      if (my_TextEditEnd!=null)
        if ((button1.Bounds.Contains(PointToClient(Control.MousePosition))==false)
          &(SliderFrm.trackBar1.Bounds.Contains(SliderFrm.PointToClient(Control.MousePosition))==false))
      {
        my_TextEditEnd(this,new System.EventArgs());
        m_Lock = false;
      }
      SliderFrm.Visible = false;
      base.OnLeave(e);
    }
    /// <summary>
    /// Event der angesprungen wird, wenn das Element Focus bekommt
    /// Die Eingabe wird auf falsche Zeichen überprüft
    /// BackgroundColor setzen
    /// </summary>
    /// <param name="e"></param>
    protected override void OnGotFocus(EventArgs e)
    {

      // Reformats the current text before editing and switches to the edit colour.
      CheckText();
      BackColor = m_EditColor;
      base.OnGotFocus(e);
    }

    /// <summary>
    /// splitted of your height and fills it with the button abou input header. 
    /// draws the button on the input right side.
    /// </summary>
    /// <param name="e"></param>
    protected override void OnResize(EventArgs e)
    {
      // The button sits at the right edge within a square of the control's height: height 20 gives
      // an 18x19 button at x = Width - 20.
      button1.Size		 = new System.Drawing.Size(Height*90/100,Height*95/100);
      button1.Location= new System.Drawing.Point(Width-Height,0);

      base.OnResize(e);
    }
    /// <summary>
    /// Event der angesprungen wird wenn eine Taste gedrückt wurde
    /// </summary>
    /// <param name="e"></param>
    protected override void OnKeyPress(KeyPressEventArgs e)
    {
      char c = e.KeyChar;
      // Enter (13) commits: it formats, unlocks and raises TextEditEnd.
      if (c == 13)
      {
        CheckText();
        m_Lock = false;
        if (my_TextEditEnd!=null)
          my_TextEditEnd(this,new System.EventArgs());
      }
      // Control characters such as Backspace pass unchecked. Printable ones start the edit and are
      // checked on the resulting text.
      if (Char.IsControl(c)==false)
      {
        if (my_TextEditStart!=null)
          if (!m_Lock) my_TextEditStart(this,new System.EventArgs());
        m_Lock = true;

        // Spaces are rejected for numbers because the parsers accept surrounding whitespace and
        // would let them through.
        if (String.Compare(c.ToString()," ") == 0  && m_inpType != NumEditType.Text)
        {
          e.Handled = true;
          return;
        }

        // The selection is replaced by the typed character: "123" with "2" selected and "5" typed
        // gives "153".
        String res = Text.Substring(0,SelectionStart) 
          + c   + 
          Text.Substring(SelectionStart + SelectionLength);
        if (!IsValid(res,true)) e.Handled = true;
      }

      base.OnKeyPress (e);
    }


    /// <summary>
    /// Numeric types only. Clamps to Min..Max, stores Value, and stores ValueInt = Value *
    /// SkaleFaktor truncated toward zero (2.57 with factor 10 gives 25). Then rewrites the text
    /// with Digits decimals.
    /// </summary>
    private void CheckText()
    {
      String formatter;
      if ((IsValid(base.Text,false))&&(m_inpType != NumEditType.Text))
      {
        if (this.Text == "")	base.Text = "0";
        double myDoub = Double.Parse(this.Text);

        if (myDoub < m_Min) myDoub = m_Min;
        if (myDoub > m_Max) myDoub = m_Max;
        m_Value = myDoub;
        m_ValueInt = (int)(m_Value * m_Skale);


        formatter = "F" + m_Digits.ToString();
        base.Text = myDoub.ToString(formatter);
      }
    }


    private void button1_MouseHover(object sender, EventArgs e)
    {
      button1.Cursor = System.Windows.Forms.Cursors.Default;
    }

    private void button1_Click(object sender, EventArgs e)
    {
      SliderFrm.Activate();
      SliderFrm.Visible = true;
      Point myPoint = new Point ();
      Point point1 = new Point();
      // The anchor is relative to the button, turned into screen coordinates, then shifted left by
      // half the trackbar width to centre on it.
      point1.X = button1.Height;
      point1.Y = button1.Width/2;
      myPoint = button1.PointToScreen(point1);
      myPoint.X  -= SliderFrm.trackBar1.Width/2;
      SliderFrm.Location = myPoint;

      SliderFrm.trackBar1.BackColor = m_SliderColor;
      SliderFrm.BackColor = m_SliderColor;
      SliderFrm.Opacity = m_SliderAlpha/100.0;

      // TrackBar.Value throws outside Minimum..Maximum, so the value is clamped before the range
      // is applied.
      if (m_Value > m_Max)m_Value = m_Max;
      if (m_Value < m_Min)m_Value = m_Min;

      // The range is Min and Max scaled and truncated: 0 to 10 with factor 100 gives 0 to 1000.
      SliderFrm.trackBar1.Minimum = (int) (m_Min * m_Skale);
      SliderFrm.trackBar1.Maximum = (int) (m_Max * m_Skale);
      SliderFrm.trackBar1.Value   = (int) (m_Value * m_Skale);
      // Gives about 30 ticks across the range; a range under 30 gives a frequency of 0.
      SliderFrm.trackBar1.TickFrequency = (SliderFrm.trackBar1.Maximum-SliderFrm.trackBar1.Minimum)/30;
      if (my_TextEditStart!=null)
        if (!m_Lock) my_TextEditStart(this,new System.EventArgs());
      m_Lock = true;
      BackColor = m_EditColor;
    }

    /// <summary>
    /// Ereignis wenn der Looper bewegt wurde und gibt den Wert an das Textfeld weiter.
    /// </summary>
    /// <param name="sender"></param>
    /// <param name="e"></param>
    private void TrackBarChange(object sender, EventArgs e)

    {


      // Converts the slider position back to a value: 250 with factor 100 and Digits 2 shows
      // "2.50". base.Text bypasses the lock and the validity check.
      m_ValueInt = SliderFrm.trackBar1.Value;
      m_Value =  m_ValueInt / m_Skale;
      String formatter = "F" + m_Digits.ToString();
      base.Text = m_Value.ToString(formatter);
    }

    /// <summary>
    /// versteckt den Slerder, wenn der Mauszeiger aus diesem austritt.
    /// </summary>
    /// <param name="sender"></param>
    /// <param name="e"></param>
    private void trackBar1_MouseLeave(object sender, System.EventArgs e)
    {
      // Leaving the slider hides it and runs the leave handling as if focus had left.
      SliderFrm.Visible = false;
      this.OnLeave(e);
    }

  }
}
