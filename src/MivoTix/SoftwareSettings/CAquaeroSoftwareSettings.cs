/*
 * Holds the program's user settings as one serializable object of defaults and plain properties.
 * The groups are script, trace, LCD file output, XML export, emergency handling and LCD standby
 * text. No setter checks or reacts to its value; each only reads or writes its backing field. So
 * any range, ordering or mutual-exclusion rule must be kept by the code that edits or consumes
 * these values. The defaults given in the field initialisers apply to every new instance.
 */
using System;
using MivoTix;
using System.Windows.Forms;

namespace MivoTix.SoftwareSettings
{
    /// <summary>
    /// Runtime serialization stores the private fields by name. Renaming, removing or adding a
    /// field changes what stored data must contain to be read back.
    /// </summary>
    [Serializable]
	public class CAquaeroSoftwareSettings
	{
        #region  //================================ Script Settings
        /// <summary>
        /// Defaults to the root of drive C. The setter accepts any string, including null or a path
        /// that does not exist.
        /// </summary>
        private string             m_ScriptPath = "C:\\";
        public string ScriptPath
        {
            get{return m_ScriptPath;}
            set{m_ScriptPath=value;}
        }

        /// <summary>
        /// Off by default, so nothing runs automatically until a user turns it on.
        /// </summary>
        private bool               m_ScriptAutoExecute = false;
        public bool ScriptAutoExecute
        {
            get{return m_ScriptAutoExecute;}
            set{m_ScriptAutoExecute=value;}
        }
        #endregion

        #region  //================================ Trace Settings
        /// <summary>
        /// Defaults to 10. Zero or negative values pass through the setter unchanged.
        /// </summary>
        private int                m_TraceDeleteDays = 10;
        public int TraceDeleteDays
        {
            get{return m_TraceDeleteDays;}
            set{m_TraceDeleteDays=value;}
        }

        /// <summary>
        /// Fan and sensor trace times share the default 5 but are stored separately, so they can
        /// differ.
        /// </summary>
        private int                m_FanTraceTime = 5;
        public int FanTraceTime
        {
            get{return m_FanTraceTime;}
            set{m_FanTraceTime=value;}
        }

        private int                m_SensTraceTime = 5;
        public int SensTraceTime
        {
            get{return m_SensTraceTime;}
            set{m_SensTraceTime=value;}
        }
        #endregion

        #region  //================================ USBLCD Settings 
        /// <summary>
        /// Defaults to 10. As with the other interval settings, nothing here enforces a lower
        /// bound.
        /// </summary>
        private int                m_usblcd_FileRefreshTime = 10;
        public int usblcd_FileRefreshTime
        {
            get{return m_usblcd_FileRefreshTime;}
            set{m_usblcd_FileRefreshTime=value;}
        }

        /// <summary>
        /// Uses the same drive root default as the other path settings. The value is stored exactly
        /// as given.
        /// </summary>
        private string             m_usblcd_FilePath = "C:\\";
        public string usblcd_FilePath
        {
            get{return m_usblcd_FilePath;}
            set{m_usblcd_FilePath=value;}
        }

        /// <summary>
        /// Off by default, so sending must be started another way unless this is turned on.
        /// </summary>
        private bool               m_usblcd_AutoStartSend = false;
        public bool usblcd_AutoStartSend
        {
            get{return m_usblcd_AutoStartSend;}
            set{m_usblcd_AutoStartSend=value;}
        }
        #endregion

        #region  //================================ XMLEXPORT Settings
        /// <summary>
        /// The export target starts at the drive root, like the other path settings.
        /// </summary>
        private string             m_xml_ExportFilePath= "C:\\";
        public string xml_ExportFilePath
        {
            get{return m_xml_ExportFilePath;}
            set{m_xml_ExportFilePath=value;}
        }
        /// <summary>
        /// Defaults to 5, the same as the trace times.
        /// </summary>
        private int                m_xml_ExportTime = 5;
        public int xml_ExportTime
        {
            get{return m_xml_ExportTime;}
            set{m_xml_ExportTime=value;}
        }
        /// <summary>
        /// Export is off by default. The path and time above are kept whether or not it is enabled.
        /// </summary>
        private bool               m_xml_ExportEnable = false;
        public bool xml_ExportEnable
        {
            get{return m_xml_ExportEnable;}
            set{m_xml_ExportEnable=value;}
        }

        #endregion

        #region  //================================ Emergency Settings
        /// <summary>
        /// The emergency group starts with every reaction off, except emgy_ChkDoNothing below.
        /// </summary>
        private bool               m_emgy_SoftOffEnable = false;
        public bool emgy_SoftOffEnable
        {
            get{return m_emgy_SoftOffEnable;}
            set{m_emgy_SoftOffEnable=value;}
        }

        private bool               m_emgy_SoundEnable = false;
        public bool emgy_SoundEnable
        {
            get{return m_emgy_SoundEnable;}
            set{m_emgy_SoundEnable=value;}
        }

        private bool               m_emgy_PlayLoopEnable = false;
        public bool emgy_PlayLoopEnable
        {
            get{return m_emgy_PlayLoopEnable;}
            set{m_emgy_PlayLoopEnable=value;}
        }

        /// <summary>
        /// The sound path and the script path are separate fields, so each can point elsewhere
        /// while both default to the drive root.
        /// </summary>
        private string             m_emgy_SoundPath = "C:\\";
        public string emgy_SoundPath
        {
            get{return m_emgy_SoundPath;}
            set{m_emgy_SoundPath=value;}
        }

        private string             m_emgy_ScriptPath = "C:\\";
        public string emgy_ScriptPath
        {
            get{return m_emgy_ScriptPath;}
            set{m_emgy_ScriptPath=value;}
        }

        /// <summary>
        /// The alarm timeout defaults to 10 and the shutdown time to 20. No code here ties the two
        /// together or keeps one below the other.
        /// </summary>
        private int                m_emgy_AlarmTimeout = 10;
        public int emgy_AlarmTimeout
        {
            get{return m_emgy_AlarmTimeout;}
            set{m_emgy_AlarmTimeout=value;}
        }

        private int                m_emgy_ShutdownTime = 20;
        public int emgy_ShutdownTime
        {
            get{return m_emgy_ShutdownTime;}
            set{m_emgy_ShutdownTime=value;}
        }

        /// <summary>
        /// The six action flags from emgy_ChkPcOff to emgy_ChkDoNothing start with only
        /// emgy_ChkDoNothing set. The setters do not clear one another, so code that treats them as
        /// a single choice must keep exactly one of them true.
        /// </summary>
        private bool               m_emgy_ChkPcOff = false;
        public bool emgy_ChkPcOff
        {
            get{return m_emgy_ChkPcOff;}
            set{m_emgy_ChkPcOff=value;}
        }

        private bool               m_emgy_ChkStandby = false;
        public bool emgy_ChkStandby
        {
            get{return m_emgy_ChkStandby;}
            set{m_emgy_ChkStandby=value;}
        }

        private bool               m_emgy_ChkRestart = false;
        public bool emgy_ChkRestart
        {
          get{return m_emgy_ChkRestart;}
          set{m_emgy_ChkRestart=value;}
        }

        private bool               m_emgy_ChkSleep = false;
        public bool emgy_ChkSleep
        {
          get{return m_emgy_ChkSleep;}
          set{m_emgy_ChkSleep=value;}
        }

        private bool               m_emgy_ChkRunScipt = false;
        public bool emgy_ChkRunScipt
        {
          get{return m_emgy_ChkRunScipt;}
          set{m_emgy_ChkRunScipt=value;}
        }

        /// <summary>
        /// This is the only emergency flag that defaults to true. Turning another action on does
        /// not clear it.
        /// </summary>
        private bool               m_emgy_ChkDoNothing = true;
        public bool emgy_ChkDoNothing
        {
          get{return m_emgy_ChkDoNothing;}
          set{m_emgy_ChkDoNothing=value;}
        }

        /// <summary>
        /// Each of the six sensor limits defaults to 450 and pairs by number with emgy_Sens1Enable
        /// through emgy_Sens6Enable. Changing a limit does not enable its check.
        /// </summary>
        private int                m_emgy_Sens1Limit = 450;
        public int emgy_Sens1Limit
        {
          get{return m_emgy_Sens1Limit;}
          set{m_emgy_Sens1Limit=value;}
        }

        private int                m_emgy_Sens2Limit = 450;
        public int emgy_Sens2Limit
        {
            get{return m_emgy_Sens2Limit;}
            set{m_emgy_Sens2Limit=value;}
        }

        private int                m_emgy_Sens3Limit = 450;
        public int emgy_Sens3Limit
        {
          get{return m_emgy_Sens3Limit;}
          set{m_emgy_Sens3Limit=value;}
        }

        private int                m_emgy_Sens4Limit = 450;
        public int emgy_Sens4Limit
        {
          get{return m_emgy_Sens4Limit;}
          set{m_emgy_Sens4Limit=value;}
        }

        private int                m_emgy_Sens5Limit = 450;
        public int emgy_Sens5Limit
        {
          get{return m_emgy_Sens5Limit;}
          set{m_emgy_Sens5Limit=value;}
        }

        private int                m_emgy_Sens6Limit = 450;
        public int emgy_Sens6Limit
        {
          get{return m_emgy_Sens6Limit;}
          set{m_emgy_Sens6Limit=value;}
        }

        /// <summary>
        /// All six sensor enable flags start false, so the limits above have no effect until they
        /// are switched on.
        /// </summary>
        private bool               m_emgy_Sens1Enable = false;
        public bool emgy_Sens1Enable
        {
          get{return m_emgy_Sens1Enable;}
          set{m_emgy_Sens1Enable=value;}
        }

        private bool               m_emgy_Sens2Enable = false;
        public bool emgy_Sens2Enable
        {
          get{return m_emgy_Sens2Enable;}
          set{m_emgy_Sens2Enable=value;}
        }

        private bool               m_emgy_Sens3Enable = false;
        public bool emgy_Sens3Enable
        {
          get{return m_emgy_Sens3Enable;}
          set{m_emgy_Sens3Enable=value;}
        }

        private bool               m_emgy_Sens4Enable = false;
        public bool emgy_Sens4Enable
        {
          get{return m_emgy_Sens4Enable;}
          set{m_emgy_Sens4Enable=value;}
        }

        private bool               m_emgy_Sens5Enable = false;
        public bool emgy_Sens5Enable
        {
          get{return m_emgy_Sens5Enable;}
          set{m_emgy_Sens5Enable=value;}
        }

        private bool               m_emgy_Sens6Enable = false;
        public bool emgy_Sens6Enable
        {
          get{return m_emgy_Sens6Enable;}
          set{m_emgy_Sens6Enable=value;}
        }

        /// <summary>
        /// Both flow limits default to 1000 and pair with emgy_Flow1Enable and emgy_Flow2Enable.
        /// </summary>
        private int                m_emgy_Flow1Limit = 1000;
        public int emgy_Flow1Limit
        {
          get{return m_emgy_Flow1Limit;}
          set{m_emgy_Flow1Limit=value;}
        }

        private int                m_emgy_Flow2Limit = 1000;
        public int emgy_Flow2Limit
        {
          get{return m_emgy_Flow2Limit;}
          set{m_emgy_Flow2Limit=value;}
        }

        /// <summary>
        /// The flow enable flags start false, like the sensor ones.
        /// </summary>
        private bool               m_emgy_Flow1Enable = false;
        public bool emgy_Flow1Enable
        {
            get{return m_emgy_Flow1Enable;}
            set{m_emgy_Flow1Enable=value;}
        }

        private bool               m_emgy_Flow2Enable = false;
        public bool emgy_Flow2Enable
        {
            get{return m_emgy_Flow2Enable;}
            set{m_emgy_Flow2Enable=value;}
        }

        /// <summary>
        /// Defaults to 40 and pairs with emgy_LevelEnable, which starts false.
        /// </summary>
        private int                m_emgy_LevelLimit = 40;
        public int emgy_LevelLimit
        {
          get{return m_emgy_LevelLimit;}
          set{m_emgy_LevelLimit=value;}
        }

        private bool               m_emgy_LevelEnable = false;
        public bool emgy_LevelEnable
        {
          get{return m_emgy_LevelEnable;}
          set{m_emgy_LevelEnable=value;}
        }

        /// <summary>
        /// The four fan flags, like the two Aquastream flags, have no matching limit field in this
        /// class. Each is a single on/off switch.
        /// </summary>
        private bool               m_emgy_Fan1Enable = false;
        public bool emgy_Fan1Enable
        {
          get{return m_emgy_Fan1Enable;}
          set{m_emgy_Fan1Enable=value;}
        }

        private bool               m_emgy_Fan2Enable = false;
        public bool emgy_Fan2Enable
        {
          get{return m_emgy_Fan2Enable;}
          set{m_emgy_Fan2Enable=value;}
        }

        private bool               m_emgy_Fan3Enable = false;
        public bool emgy_Fan3Enable
        {
          get{return m_emgy_Fan3Enable;}
          set{m_emgy_Fan3Enable=value;}
        }

        private bool               m_emgy_Fan4Enable = false;
        public bool emgy_Fan4Enable
        {
          get{return m_emgy_Fan4Enable;}
          set{m_emgy_Fan4Enable=value;}
        }

        /// <summary>
        /// The two Aquastream flags default to false.
        /// </summary>
        private bool               m_emgy_Aquastream1Enable = false;
        public bool emgy_Aquastream1Enable
        {
          get{return m_emgy_Aquastream1Enable;}
          set{m_emgy_Aquastream1Enable=value;}
        }

        private bool               m_emgy_Aquastream2Enable = false;
        public bool emgy_Aquastream2Enable
        {
          get{return m_emgy_Aquastream2Enable;}
          set{m_emgy_Aquastream2Enable=value;}
        }
        #endregion Variablen_Emergency
        
        #region //===================================== USBLCD_Standby_Text
        /// <summary>
        /// The standby text group is off by default. Its two lines are stored even while it is
        /// disabled.
        /// </summary>
        private bool               m_usblcd_StandbyTextAutoEnable = false;
        public bool usblcd_StandbyTextAutoEnable
        {
            get{return m_usblcd_StandbyTextAutoEnable;}
            set{m_usblcd_StandbyTextAutoEnable=value;}
        }

        /// <summary>
        /// Both lines start as empty strings rather than null, but the setters will still store a
        /// null if given one.
        /// </summary>
        private string             m_usblcd_StandbyTextLine1 = "";
        public string usblcd_StandbyTextLine1
        {
            get{return m_usblcd_StandbyTextLine1;}
            set{m_usblcd_StandbyTextLine1=value;}
        }
  
        private string             m_usblcd_StandbyTextLine2 = "";
        public string usblcd_StandbyTextLine2
        {
            get{return m_usblcd_StandbyTextLine2;}
            set{m_usblcd_StandbyTextLine2=value;}
        }

        #endregion
	}
}
