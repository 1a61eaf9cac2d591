/*
 * Holds user-editable settings as plain serializable data with fixed defaults, in four classes:
 * per-key macro and script options for a multiswitch; alarm, sound, shutdown and export options
 * for a tubemeter; colours for an aquaero skin; and colours, checkbox images and tab style for the
 * whole program. Every property reads or writes one private field directly, with no checks, events
 * or links between properties, so any value, null included for reference types, is stored as
 * given. Colours are kept as three-element int arrays in red, green, blue order rather than as
 * Color values. All defaults come from field initializers, which run again on each construction.
 */
using System;

namespace MivoTix.SoftwareSettings
{
	//--------------------------------------------- CLASS CMultiswitchSoftwareSettings -------------------------------------
	[Serializable()]
	public class CMultiswitchSoftwareSettings
	{
		//------------ SubClass CMultiswitchKeySettings -----------
		[Serializable()]
			public class CMultiswitchKeySettings
		{
			/// <summary>
			/// A new key starts with macro and script execution off, macro index 0 and script path
			/// C:\, all from the field initializers; the constructor body adds nothing.
			/// </summary>
			public CMultiswitchKeySettings()
			{
			}
			
			/// <summary>
			/// This flag and MakroIndex are set independently, so the index keeps its value
			/// whatever this flag holds.
			/// </summary>
			public bool MakroExecute
			    {
			        get { return this.m_MakroExecute; }
			        set { this.m_MakroExecute = value; }
		    }
			
			/// <summary>
			/// Any int is accepted, negative ones included, and it is stored unchanged.
			/// </summary>
			public int  MakroIndex
			    {
			        get { return this.m_MakroIndex; }
			        set { this.m_MakroIndex = value; }
		    }

			/// <summary>
			/// This flag belongs to one key only and is unrelated to the outer ScriptAutoExecute.
			/// </summary>
			public bool ScriptExecute
			    {
			        get { return this.m_ScriptExecute; }
			        set { this.m_ScriptExecute = value; }
		    }
	
			/// <summary>
			/// This path is separate from the outer class's ScriptPath, so changing one leaves the
			/// other as it was.
			/// </summary>
			public string ScriptPath
			    {
			        get { return this.m_ScriptPath; }
			        set { this.m_ScriptPath = value; }
		    }

			/// <summary>
			/// These are the defaults for a fresh key: both actions off, index 0, and a verbatim
			/// C:\ whose backslash is taken literally.
			/// </summary>
			private bool m_MakroExecute = false;		// Software settings
			private int  m_MakroIndex = 0;
			private bool m_ScriptExecute = false;
			private string m_ScriptPath = @"C:\";
		}



		/// <summary>
		/// The empty body leaves the work to the initializers, which build eight separate key
		/// objects, so after construction no two keys share an instance.
		/// </summary>
		public CMultiswitchSoftwareSettings()
		{
		}

	
		/// <summary>
		/// The default is 2. No lower bound is applied, so 0 or a negative value is stored as
		/// given.
		/// </summary>
		public int  ReadTime
		    {
		        get { return this.m_ReadTime; }
		        set { this.m_ReadTime = value; }
	    }

		/// <summary>
		/// This program-wide flag is independent of each key's own ScriptExecute flag.
		/// </summary>
		public bool ScriptAutoExecute	// Software settings
		    {
		        get { return this.m_ScriptAutoExecute; }
		        set { this.m_ScriptAutoExecute = value; }
	    }
	
		/// <summary>
		/// This path is kept apart from the per-key script paths and defaults to the drive root
		/// C:\.
		/// </summary>
		public string ScriptPath	// Software settings
		    {
			    get { return this.m_ScriptPath; }
			    set { this.m_ScriptPath = value; }
	    }
	
		/// <summary>
		/// The setter replaces the whole key object. If the same instance is assigned to
		/// Key1Settings and Key2Settings, both refer to it, so a change made through one is seen
		/// through the other. Null is also accepted, and later reads then return null.
		/// </summary>
		public CMultiswitchSoftwareSettings.CMultiswitchKeySettings Key1Settings // Software settings
		    {
			    get { return this.m_Key1Settings; }
			    set { this.m_Key1Settings = value; }
	    }
	
		public CMultiswitchSoftwareSettings.CMultiswitchKeySettings Key2Settings // Software settings
		    {
			    get { return this.m_Key2Settings; }
			    set { this.m_Key2Settings = value; }
	    }
	
		public CMultiswitchSoftwareSettings.CMultiswitchKeySettings Key3Settings // Software settings
		    {
			    get { return this.m_Key3Settings; }
			    set { this.m_Key3Settings = value; }
	    }

		public CMultiswitchSoftwareSettings.CMultiswitchKeySettings Key4Settings // Software settings
		    {
			    get { return this.m_Key4Settings; }
			    set { this.m_Key4Settings = value; }
	    }
	
		public CMultiswitchSoftwareSettings.CMultiswitchKeySettings Key5Settings // Software settings
		    {
			    get { return this.m_Key5Settings; }
			    set { this.m_Key5Settings = value; }
	    }

		public CMultiswitchSoftwareSettings.CMultiswitchKeySettings Key6Settings // Software settings
		    {
			    get { return this.m_Key6Settings; }
			    set { this.m_Key6Settings = value; }
	    }
	
		public CMultiswitchSoftwareSettings.CMultiswitchKeySettings Key7Settings // Software settings
		    {
			    get { return this.m_Key7Settings; }
			    set { this.m_Key7Settings = value; }
	    }

		/// <summary>
		/// The keys are eight fixed properties rather than a collection, so adding a ninth key
		/// takes a new property and a new field.
		/// </summary>
		public CMultiswitchSoftwareSettings.CMultiswitchKeySettings Key8Settings // Software settings
		    {
			    get { return this.m_Key8Settings; }
			    set { this.m_Key8Settings = value; }
	    }
	
		/// <summary>
		/// A value of 0 for this field is not prevented, because the ReadTime setter stores any
		/// int.
		/// </summary>
		private int m_ReadTime = 2;				
		private bool m_ScriptAutoExecute = false;	// Software settings
		private string m_ScriptPath = @"C:\";
		/// <summary>
		/// Each of these eight initializers runs its own new expression, so every instance gets
		/// eight distinct key objects.
		/// </summary>
		private CMultiswitchSoftwareSettings.CMultiswitchKeySettings m_Key1Settings = new CMultiswitchSoftwareSettings.CMultiswitchKeySettings();
		private CMultiswitchSoftwareSettings.CMultiswitchKeySettings m_Key2Settings = new CMultiswitchSoftwareSettings.CMultiswitchKeySettings();
		private CMultiswitchSoftwareSettings.CMultiswitchKeySettings m_Key3Settings = new CMultiswitchSoftwareSettings.CMultiswitchKeySettings();
		private CMultiswitchSoftwareSettings.CMultiswitchKeySettings m_Key4Settings = new CMultiswitchSoftwareSettings.CMultiswitchKeySettings();
		private CMultiswitchSoftwareSettings.CMultiswitchKeySettings m_Key5Settings = new CMultiswitchSoftwareSettings.CMultiswitchKeySettings();
		private CMultiswitchSoftwareSettings.CMultiswitchKeySettings m_Key6Settings = new CMultiswitchSoftwareSettings.CMultiswitchKeySettings();
		private CMultiswitchSoftwareSettings.CMultiswitchKeySettings m_Key7Settings = new CMultiswitchSoftwareSettings.CMultiswitchKeySettings();
		private CMultiswitchSoftwareSettings.CMultiswitchKeySettings m_Key8Settings = new CMultiswitchSoftwareSettings.CMultiswitchKeySettings();
	}








	//--------------------------------------------- CLASS CTubemeterSoftwareSettings -------------------------------------
	[Serializable()]
	public class CTubemeterSoftwareSettings
	{
		/// <summary>
		/// All defaults come from the field initializers; the constructor body is empty.
		/// </summary>
		public CTubemeterSoftwareSettings()
		{
		}

		/// <summary>
		/// The default is true, so a fresh object starts with blinking on.
		/// </summary>
		public bool LedBlink
		    {
		        get { return this.m_LedBlink; }
		        set { this.m_LedBlink = value; }
	    }
	    
		/// <summary>
		/// The default is 30. There is no range check, so any int, negative or very large, is kept.
		/// </summary>
		public int  AlarmLevel
		    {
		        get { return this.m_AlarmLevel; }
		        set { this.m_AlarmLevel = value; }
	    }
	    
		/// <summary>
		/// The default C:\ is a drive root rather than a file name.
		/// </summary>
		public string SoundPath
		    {
		        get { return this.m_SoundPath; }
		        set { this.m_SoundPath = value; }
	    }
	    
		/// <summary>
		/// The two sound flags are independent. The loop flag can be true while EnableAlarmSound is
		/// false, and nothing here brings them into line.
		/// </summary>
		public bool EnableAlarmSound
		    {
		        get { return this.m_EnableAlarmSound; }
		        set { this.m_EnableAlarmSound = value; }
	    }
	    
		public bool EnableLoopAlarmSound
		    {
		        get { return this.m_EnableLoopAlarmSound; }
		        set { this.m_EnableLoopAlarmSound = value; }
	    }
	    
		/// <summary>
		/// The defaults are 10 here and 60 for AlarmAckTimeout, six times as large. Nothing keeps
		/// that ratio, or any order between the two, when either one is changed.
		/// </summary>
		public int  AlarmTimeout
		    {
		        get { return this.m_AlarmTimeout; }
		        set { this.m_AlarmTimeout = value; }
	    }
	    
		public int  AlarmAckTimeout
		    {
		        get { return this.m_AlarmAckTimeout; }
		        set { this.m_AlarmAckTimeout = value; }
	    }
	    
		/// <summary>
		/// The default is 30. It is stored as a plain int with no range check.
		/// </summary>
		public int  TraceDeleteDays
		    {
		        get { return this.m_TraceDeleteDays; }
		        set { this.m_TraceDeleteDays = value; }
	    }

		/// <summary>
		/// The five DownTypeDo flags are separate booleans, not one choice. By default only
		/// DownTypeDoNothing is true, and setting another flag does not clear it, so several flags
		/// can be true at the same time.
		/// </summary>
		public bool DownTypeDoNothing
		    {
		        get { return this.m_DownTypeDoNothing; }
		        set { this.m_DownTypeDoNothing = value; }
	    }

		public bool DownTypeDoRuhezustand
		    {
		        get { return this.m_DownTypeDoRuhezustand; }
		        set { this.m_DownTypeDoRuhezustand = value; }
	    }

		public bool DownTypeDoRestart
		    {
		        get { return this.m_DownTypeDoRestart; }
		        set { this.m_DownTypeDoRestart = value; }
	    }

		public bool DownTypeDoStandby
		    {
		        get { return this.m_DownTypeDoStandby; }
		        set { this.m_DownTypeDoStandby = value; }
	    }

		public bool DownTypeDoPowerOff
		    {
		        get { return this.m_DownTypeDoPowerOff; }
		        set { this.m_DownTypeDoPowerOff = value; }
	    }
	    
		/// <summary>
		/// The default is the drive root C:\, and the setter accepts any string, empty or null
		/// included.
		/// </summary>
		public string xml_ExportFilePath	// File Export
        {
		    get { return this.m_xml_ExportFilePath; }
		    set { this.m_xml_ExportFilePath = value; }
		}
	    
		/// <summary>
		/// The default is 5, and any int is stored.
		/// </summary>
		public int  xml_ExportTime
		{
		    get { return this.m_xml_ExportTime; }
		    set { this.m_xml_ExportTime = value; }
		}
	    
		/// <summary>
		/// Export is off by default. The path and time keep their values while it is disabled.
		/// </summary>
		public bool xml_ExportEnable
		{
		    get { return this.m_xml_ExportEnable; }
		    set { this.m_xml_ExportEnable = value; }
		}



	    
		/// <summary>
		/// This field is true by default; it is the only non-shutdown flag here that starts
		/// enabled.
		/// </summary>
		private bool m_LedBlink = true;
		
		private int  m_AlarmLevel = 30;

		// ------------- Sound ---------------
		private string m_SoundPath = @"C:\";
		private bool m_EnableAlarmSound = false;
		private bool m_EnableLoopAlarmSound = false;

		/// <summary>
		/// Both timeouts are plain ints. Their defaults keep the acknowledge value larger, but
		/// nothing enforces that.
		/// </summary>
		private int  m_AlarmTimeout = 10;
		private int  m_AlarmAckTimeout = 60;


		private int  m_TraceDeleteDays = 30;

		// ------------- Shutdown ------------
		private bool m_DownTypeDoNothing = true;
		/// <summary>
		/// This field and the three after it start false, leaving DownTypeDoNothing as the only
		/// shutdown flag set.
		/// </summary>
		private bool m_DownTypeDoRuhezustand = false;
		private bool m_DownTypeDoRestart = false;
		private bool m_DownTypeDoStandby = false;
		private bool m_DownTypeDoPowerOff = false;
		
		
		// File export
		private string m_xml_ExportFilePath	= @"C:\";
		private int  m_xml_ExportTime		= 5;
		private bool m_xml_ExportEnable		= false;
	}
	









	//------------------------------------------- CLASS CAquaeroSkinSettings -------------------------------------
	[Serializable()]
	public class CAquaeroSkinSettings
	{
		/// <summary>
		/// Every field initializer builds a new array for each instance, so two settings objects
		/// never share a default colour array.
		/// </summary>
		public CAquaeroSkinSettings()
		{
		}



		/// <summary>
		/// The getter returns the stored array itself. Writing one element, for example
		/// FanBarColor[2] = 0, changes this setting without calling the setter. The setter does not
		/// check that an array has exactly three entries.
		/// </summary>
		public int[] FanBarColor				// Load and Save software skin
    	{
		    get { return this.m_FanBarColor; }
		    set { this.m_FanBarColor = value; }
		}

		public int[] FanBorderColor				// Load and Save software skin
    	{
		    get { return this.m_FanBorderColor; }
		    set { this.m_FanBorderColor = value; }
		}

		public int[] FanScaleColor				// Load and Save software skin
    	{
		    get { return this.m_FanScaleColor; }
		    set { this.m_FanScaleColor = value; }
		}





		/// <summary>
		/// The good and bad flow bar colours default to blue and red; the border and scale colours
		/// default to the same shade as the fan's.
		/// </summary>
		public int[] FlowBarGoodColor				// Load and Save software skin
    	{
		    get { return this.m_FlowBarGoodColor; }
		    set { this.m_FlowBarGoodColor = value; }
		}
		
		public int[] FlowBarBadColor				// Load and Save software skin
    	{
		    get { return this.m_FlowBarBadColor; }
		    set { this.m_FlowBarBadColor = value; }
		}

		public int[] FlowBorderColor				// Load and Save software skin
    	{
		    get { return this.m_FlowBorderColor; }
		    set { this.m_FlowBorderColor = value; }
		}

		public int[] FlowScaleColor				// Load and Save software skin
    	{
		    get { return this.m_FlowScaleColor; }
		    set { this.m_FlowScaleColor = value; }
		}




		/// <summary>
		/// The sensor colours come in begin and end pairs for four bands: low, good, high and over.
		/// With the defaults, each band's end equals the next band's begin (Lime, then Yellow, then
		/// Red), so the colours meet at the band edges; the over band runs from Red to Red.
		/// </summary>
		public int[] SensorBorderColor				// Load and Save software skin
    	{
		    get { return this.m_SensorBorderColor; }
		    set { this.m_SensorBorderColor = value; }
		}

		public int[] SensorScaleColor				// Load and Save software skin
    	{
		    get { return this.m_SensorScaleColor; }
		    set { this.m_SensorScaleColor = value; }
		}

		public int[] SensorLowColorBegin				// Load and Save software skin
    	{
		    get { return this.m_SensorLowColorBegin; }
		    set { this.m_SensorLowColorBegin = value; }
		}
		
		public int[] SensorLowColorEnd				// Load and Save software skin
    	{
		    get { return this.m_SensorLowColorEnd; }
		    set { this.m_SensorLowColorEnd = value; }
		}
		
		public int[] SensorGoodColorBegin				// Load and Save software skin
    	{
		    get { return this.m_SensorGoodColorBegin; }
		    set { this.m_SensorGoodColorBegin = value; }
		}

		public int[] SensorGoodColorEnd				// Load and Save software skin
    	{
		    get { return this.m_SensorGoodColorEnd; }
		    set { this.m_SensorGoodColorEnd = value; }
		}
		
		public int[] SensorHighColorBegin				// Load and Save software skin
    	{
		    get { return this.m_SensorHighColorBegin; }
		    set { this.m_SensorHighColorBegin = value; }
		}
		
		public int[] SensorHighColorEnd				// Load and Save software skin
    	{
		    get { return this.m_SensorHighColorEnd; }
		    set { this.m_SensorHighColorEnd = value; }
		}

		public int[] SensorOverColorBegin				// Load and Save software skin
    	{
		    get { return this.m_SensorOverColorBegin; }
		    set { this.m_SensorOverColorBegin = value; }
		}

		public int[] SensorOverColorEnd				// Load and Save software skin
    	{
		    get { return this.m_SensorOverColorEnd; }
		    set { this.m_SensorOverColorEnd = value; }
		}





		/// <summary>
		/// Blue gives {0, 0, 255}. Each component is a byte widened to int, so the stored defaults
		/// lie between 0 and 255.
		/// </summary>
		private int[] m_FanBarColor = new int[] {
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Blue).R,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Blue).G,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Blue).B		};

		/// <summary>
		/// DarkGoldenrod gives {184, 134, 11}. It is the default for every border colour and every
		/// scale colour in both skin classes.
		/// </summary>
		private int[] m_FanBorderColor = new int[] {
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.DarkGoldenrod).R,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.DarkGoldenrod).G,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.DarkGoldenrod).B		};

		private int[] m_FanScaleColor = new int[] {
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.DarkGoldenrod).R,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.DarkGoldenrod).G,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.DarkGoldenrod).B		};




		/// <summary>
		/// This field uses the same blue triple as m_FanBarColor, but as its own array, so changing
		/// one leaves the other as it was.
		/// </summary>
		private int[] m_FlowBarGoodColor = new int[] {
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Blue).R,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Blue).G,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Blue).B		};
	
		/// <summary>
		/// Red gives {255, 0, 0}.
		/// </summary>
		private int[] m_FlowBarBadColor = new int[] {
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Red).R,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Red).G,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Red).B		};
	
		private int[] m_FlowBorderColor = new int[] {
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.DarkGoldenrod).R,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.DarkGoldenrod).G,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.DarkGoldenrod).B		};

		private int[] m_FlowScaleColor = new int[] {
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.DarkGoldenrod).R,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.DarkGoldenrod).G,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.DarkGoldenrod).B		};


		private int[] m_SensorBorderColor = new int[] {
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.DarkGoldenrod).R,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.DarkGoldenrod).G,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.DarkGoldenrod).B		};
	
		private int[] m_SensorScaleColor = new int[] {
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.DarkGoldenrod).R,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.DarkGoldenrod).G,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.DarkGoldenrod).B		};
	
		/// <summary>
		/// DarkBlue gives {0, 0, 139}, and the Lime end below gives {0, 255, 0}.
		/// </summary>
		private int[] m_SensorLowColorBegin = new int[] {
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.DarkBlue).R,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.DarkBlue).G,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.DarkBlue).B		};

		private int[] m_SensorLowColorEnd = new int[] {
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Lime).R,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Lime).G,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Lime).B		};

		private int[] m_SensorGoodColorBegin = new int[] {
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Lime).R,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Lime).G,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Lime).B		};

		/// <summary>
		/// Yellow gives {255, 255, 0}, and it is also the start of the high band.
		/// </summary>
		private int[] m_SensorGoodColorEnd = new int[] {
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Yellow).R,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Yellow).G,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Yellow).B		};

		private int[] m_SensorHighColorBegin = new int[] {
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Yellow).R,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Yellow).G,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Yellow).B		};

		private int[] m_SensorHighColorEnd = new int[] {
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Red).R,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Red).G,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Red).B		};

		private int[] m_SensorOverColorBegin = new int[] {
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Red).R,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Red).G,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Red).B		};

		/// <summary>
		/// This end has the same value as its begin, so the default over band stays a single colour
		/// throughout.
		/// </summary>
		private int[] m_SensorOverColorEnd = new int[] {
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Red).R,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Red).G,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Red).B		};
	}




	//------------------------------------------- CLASS CGlobalSkinSettings -------------------------------------
	[Serializable()]
	public class CGlobalSkinSettings
	{
		/// <summary>
		/// The defaults are a mix of literal RGB triples and system colours, all set by the field
		/// initializers below.
		/// </summary>
		public CGlobalSkinSettings()
		{
		}

		/// <summary>
		/// Like the aquaero skin arrays, these getters hand out the live array, so an element write
		/// changes the stored colour directly.
		/// </summary>
		public int[] EditBoxColorActive				// Load and Save software skin
    	{
		    get { return this.m_EditBoxColorActive; }
		    set { this.m_EditBoxColorActive = value; }
		}

		public int[] EditBoxColorInActive				// Load and Save software skin
    	{
		    get { return this.m_EditBoxColorInActive; }
		    set { this.m_EditBoxColorInActive = value; }
		}

		public int[] ButtonBackColor				// Load and Save software skin
    	{
		    get { return this.m_ButtonBackColor; }
		    set { this.m_ButtonBackColor = value; }
		}

		public int[] GroupBoxBackColor				// Load and Save software skin
    	{
		    get { return this.m_GroupBoxBackColor; }
		    set { this.m_GroupBoxBackColor = value; }
		}

		public int[] DockBackColor				// Load and Save software skin
    	{
		    get { return this.m_DockBackColor; }
		    set { this.m_DockBackColor = value; }
		}

		public int[] ChartBackColor				// Load and Save software skin
    	{
		    get { return this.m_ChartBackColor; }
		    set { this.m_ChartBackColor = value; }
		}
		
		public int[] BarBackgroundColor		// Load and Save software skin
    	{
		    get { return this.m_BarBackgroundColor; }
		    set { this.m_BarBackgroundColor = value; }
		}
		
		public int[] BarBorderColor			// Load and Save software skin
    	{
		    get { return this.m_BarBorderColor; }
		    set { this.m_BarBorderColor = value; }
		}
		
		public int[] BarScaleColor			// Load and Save software skin
    	{
		    get { return this.m_BarScaleColor; }
		    set { this.m_BarScaleColor = value; }
		}
		
		/// <summary>
		/// The default is a relative path with no drive. If it is opened as a file path, .NET
		/// resolves it against the process's current working directory.
		/// </summary>
		public string ChkOn					// Load software skin
    	{
		    get { return this.m_ChkOn; }
		    set { this.m_ChkOn = value; }
		}

		public string ChkOff				// Load software skin
    	{
		    get { return this.m_ChkOff; }
		    set { this.m_ChkOff = value; }
		}

		/// <summary>
		/// The default is 0, and any int is stored without a check.
		/// </summary>
		public int TabStyle	// Load software skin
    	{
		    get { return this.m_TabStyle; }
		    set { this.m_TabStyle = value; }
		}





		/// <summary>
		/// These are fixed literal triples. The inactive edit box and the bar background share the
		/// values 255, 255, 220 but are separate arrays.
		/// </summary>
		private int[] m_EditBoxColorActive = new int[]{245,222,179};
		private int[] m_EditBoxColorInActive = new int[]{255,255,220};
		private int[] m_BarBackgroundColor = new int[]{255,255,220};
		private int[] m_ButtonBackColor = new int[]{210,213,255};
		/// <summary>
		/// Control is a system colour, so these three defaults take the RGB the current Windows
		/// theme supplies at construction time, unlike the fixed triples above. An object created
		/// under a different theme gets different values.
		/// </summary>
		private int[] m_GroupBoxBackColor = new int[] {
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control).R,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control).G,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control).B
		};
		private int[] m_DockBackColor = new int[] {
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control).R,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control).G,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control).B
		};
		private int[] m_ChartBackColor = new int[] {
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control).R,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control).G,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control).B
		};
		
		/// <summary>
		/// The bar border and scale colours repeat the DarkGoldenrod default used by the aquaero
		/// skin, as independent arrays.
		/// </summary>
		private int[] m_BarBorderColor = new int[] {
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.DarkGoldenrod).R,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.DarkGoldenrod).G,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.DarkGoldenrod).B		};

		private int[] m_BarScaleColor = new int[] {
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.DarkGoldenrod).R,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.DarkGoldenrod).G,
			System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.DarkGoldenrod).B		};

		/// <summary>
		/// The two checkbox images default to a matching style 1 pair in the same relative folder.
		/// </summary>
		private string m_ChkOn = @"picture\ChkOn_Style_1.bmp";
		private string m_ChkOff = @"picture\ChkOff_Style_1.bmp";
		private int m_TabStyle = 0;					// Software tabstyle
	}
}
