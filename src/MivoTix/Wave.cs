using System;
using System.Runtime.InteropServices;
using System.Threading;
using System.Media;




namespace MivoTix
{
  /// <summary>
  ///  Wave Klasse zum Abspieln von Systemsounds und von Wave dateien,
  ///  der Start wird bewußt in einen Thread gerufen.
  /// </summary>
  public class Wave
  {
    // Flags for Alias
    public const long SND_ALIAS 			=0x00010000;
    /// <summary>
    /// Includes the SND_ALIAS bit: 0x00110000 = 0x00100000 | SND_ALIAS.
    /// </summary>
    public const long SND_ALIAS_ID 			=0x00110000;
    public const long SND_APPLICATION 		=0x80;

    /// <summary>
    /// Wenn das Flag nicht gesetzt wird, wird der Sound synchron 
    /// abgespielt und die Funktion kehrt erst nach Abschluss der 
    /// Wiedergabe zurück. Wird das Flag gesetzt, kehrt die Funktion 
    /// sofort zurück und der Sound wird im Hintergrund wiedergegeben.
    /// </summary>
    public const long SND_ASYNC 			=0x0001;
    /// <summary>
    /// Der erste Parameter wird als Dateiname interpretiert.
    /// </summary>
    public const long SND_FILENAME 			=0x00020000;
    /// <summary>
    /// Der Sound wird endlos wiederholt, bis PlaySound erneut 
    /// aufgerufen wird; erfordert SND_ASYNC.
    /// </summary>
    public const long SND_LOOP 				=0x0008;
    /// <summary>
    /// ist gesetzt, um anzuzeigen, dass das Zweitargument bzw. parm auf 
    /// den Speicher verweist, der den Sound enthält.
    /// </summary>
    public const long SND_MEMORY 			=0x0004;
    /// <summary>
    /// Used by PlaySystemSound so that an alias which cannot be found plays nothing instead of the
    /// default sound.
    /// </summary>
    public const long SND_NODEFAULT 		=0x0002;
    /// <summary>
    /// Wenn SND_ASYNC verwendet wird, verhindert dieses Flag Unterbrechungen 
    /// des Sounds, wenn ein weiterer Sound angefordert wird. Stattdessen 
    /// kehrt die Funktion mit dem Wert FALSE zurück, wenn die Unterbrechung 
    /// verhindert werden konnte.
    /// </summary>
    public const long SND_NOSTOP 			=0x0010;
    public const long SND_NOWAIT 			=0x00002000;
    public const long SND_PURGE 			=0x0040;
    /// <summary>
    /// ist der Standardwert, wenn die Wiedergabeflags nicht angegeben 
    /// wurden. Der Sound wird synchron abgespielt und die Funktion kehrt 
    /// erst nach Abschluss der Wiedergabe zurück.
    /// </summary>
    public const long SND_SYNC 				=0x0
      ;
    /// <summary>
    /// Includes the SND_MEMORY bit: 0x00040004 = 0x00040000 | SND_MEMORY.
    /// </summary>
    public const long SND_RESOURCE          =0x00040004;
    /// <summary>
    /// Thread-Hilfsobjekt für PlayWaveSound; merkt sich, ob gerade 
    /// ein Sound abgespielt wird.
    /// </summary>
    private ThreadPlayWave PlayWave = new ThreadPlayWave();



    /// <summary>
    /// Konstruktor
    /// </summary>
    public Wave()
    {
    }
    /// <summary>
    /// Funktion von der Win API ist in dieser Klasse gekapselt.
    /// </summary>
    /// <param name="filename">ist der Filename oder der SystemSoundName 
    /// der gesampelt werden soll.</param>
    /// <param name="hmodule">ist die angabe ob das Modul in WIN
    /// geladen ist 0 wenn nicht vorhanden</param>
    /// <param name="dwFlags">sind die systemsoundflags
    /// flag gibt den Modus wie soll gesamapelt werden als File oder SystemModus.
    /// </param>
    [DllImport("winmm.dll")]
    private static extern bool PlaySound (string filename, IntPtr hmodule,uint dwFlags);


    /// <summary>
    /// Spielt eine Wavedatei in einem eigenen Thread ab, 
    /// sofern gerade keine andere Wiedergabe läuft.
    /// </summary>    
    /// <param name="fileName">ist die Adresse der Wavedatei</param>
    /// <param name="hmodule">ist die angabe ob das Modul in WIN
    /// geladen ist 0 wenn nicht vorhanden</param>
    /// <param name="dwFlags">sind die weiteren Flags</param>
    /// <remarks>ist kann z.B. für eine EMail die eintrifft eingesetzt werden</remarks>
    public void PlayWaveSound( String fileName,long hmodule,long dwFlags )
    {

      // Plays only when this instance's helper is not busy; otherwise the request is dropped, not
      // queued.
      if (!PlayWave.ThreadBusyState )
      {
        // The shared helper stores name and flags for the thread it creates, overwriting the
        // previous call's values.
        Thread waveThread = PlayWave.ThreadPlaySound (fileName,hmodule,dwFlags );
        
        waveThread.Start();
   
      }
    }

    /// <summary>
    /// Gibt den gewählten Systemsound im Hintergrund aus
    /// </summary>
    /// <param name="Auswahl">ist die Angabe welcher Sound abgespielt werden soll</param>
    /// <remarks>folgende Enums stehen zur Verfügung</remarks>
    public void PlaySystemSound(SystemSound Auswahl)
    {

      // A separate helper per call, so system sounds neither wait for nor block PlayWaveSound.
      ThreadPlayWave waveThread = new ThreadPlayWave ();

      // Fallback thread. Every enum member replaces it below, so it plays only for values outside
      // the enum. Threads that are never started are discarded.
      Thread myThread = waveThread.ThreadPlaySound ("Default",0,SND_ALIAS|SND_ASYNC|SND_NODEFAULT    );
      switch (Auswahl)
      {
        case SystemSound.SystemStart:     myThread = waveThread.ThreadPlaySound ("SystemStart",0,SND_ALIAS|SND_ASYNC|SND_NODEFAULT    );break;
        case SystemSound.SystemQuestion:  myThread = waveThread.ThreadPlaySound ("SystemQuestion", 0, SND_ALIAS|SND_ASYNC|SND_NODEFAULT    );break;
        case SystemSound.SystemHand:      myThread = waveThread.ThreadPlaySound ("SystemHand",0,SND_ALIAS|SND_ASYNC|SND_NODEFAULT    );break;
        case SystemSound.SystemExit:      myThread = waveThread.ThreadPlaySound ("SystemExit",0,SND_ALIAS|SND_ASYNC|SND_NODEFAULT    );break;
        case SystemSound.SystemExclaimation:     myThread = waveThread.ThreadPlaySound ("SystemExclamation",0,SND_ALIAS|SND_ASYNC|SND_NODEFAULT    );break;
        case SystemSound.SystemAsterisk   :      myThread = waveThread.ThreadPlaySound ("SystemAsterisk",0,SND_ALIAS|SND_ASYNC|SND_NODEFAULT    );break;
        case SystemSound.RestoreUp  :     myThread = waveThread.ThreadPlaySound ("RestoreUp",0,SND_ALIAS|SND_ASYNC|SND_NODEFAULT    );break;
        case SystemSound.RestoreDown  :   myThread = waveThread.ThreadPlaySound ("RestoreDown",0,SND_ALIAS|SND_ASYNC|SND_NODEFAULT    );break;
        case SystemSound.Open :           myThread = waveThread.ThreadPlaySound ("Open",0,SND_ALIAS|SND_ASYNC|SND_NODEFAULT    );break;
        case SystemSound.Minimize :       myThread = waveThread.ThreadPlaySound ("Minimize",0,SND_ALIAS|SND_ASYNC|SND_NODEFAULT    );break;
        case SystemSound.MenuPopup  :     myThread = waveThread.ThreadPlaySound ("MenuPopup",0,SND_ALIAS|SND_ASYNC|SND_NODEFAULT    );break;
        case SystemSound.MenuCommand:     myThread = waveThread.ThreadPlaySound ("MenuCommand",0,SND_ALIAS|SND_ASYNC|SND_NODEFAULT    );break;
        case SystemSound.Maximize   :     myThread = waveThread.ThreadPlaySound ("Maximize",0,SND_ALIAS|SND_ASYNC|SND_NODEFAULT    );break;
        case SystemSound.MailBeep   :     myThread = waveThread.ThreadPlaySound ("MailBeep",0,SND_ALIAS|SND_ASYNC|SND_NODEFAULT    );break;
        case SystemSound.Default    :     myThread = waveThread.ThreadPlaySound (".Default",0,SND_ALIAS|SND_ASYNC|SND_NODEFAULT    );break;
        case SystemSound.Close      :     myThread = waveThread.ThreadPlaySound ("Close",0,SND_ALIAS|SND_ASYNC|SND_NODEFAULT    );break;
        case SystemSound.AppGPFault :     myThread = waveThread.ThreadPlaySound ("AppGPFault",0,SND_ALIAS|SND_ASYNC|SND_NODEFAULT    );break;
      }
      // Exactly one thread is started per call. With SND_ASYNC, PlaySound returns at once, so the
      // thread ends quickly.
      myThread.Start();

    }

    /// <summary>
    /// Member names match the alias strings passed in PlaySystemSound, except Default, which maps
    /// to ".Default". The switch maps by name, so member order does not matter.
    /// </summary>
    public enum SystemSound
    {
      SystemQuestion,
      SystemExclaimation,
      SystemHand,
      Maximize,
      MenuCommand,
      MenuPopup,
      Minimize,
      MailBeep,
      Open,
      Close,
      AppGPFault,
      Default,
      SystemAsterisk,
      RestoreUp,
      RestoreDown,
      SystemExit,
      SystemStart
    };

    /// <summary>
    /// Klasse zur Warteschlangen
    /// Verwaltung der akustischen Rückmeldung 
    /// </summary>
    private class ThreadPlayWave
    {
      /// <summary>
      /// Written by ThreadPlaySound before the thread starts, and read by PlayWave on that thread.
      /// </summary>
      private string filename;
      private long   hmodule;   
      private long   dwFlags;


      /// <summary>
      /// Erzeugt einen Thread, der PlaySound mit den übergebenen Werten aufruft.
      /// </summary>
      /// <param name="FileName">Dateiname oder Systemsoundname</param>
      /// <param name="Hmodule"></param>
      /// <param name="DwFlags"></param>      
      /// <returns></returns>
      public Thread ThreadPlaySound(string FileName, long Hmodule, long DwFlags )
      {
        filename  = FileName;
        hmodule   = Hmodule;
        dwFlags   = DwFlags;
        
        // Not started here; the caller decides when to call Start.
        return new Thread(new ThreadStart(this.PlayWave));
        
      }
      /// <summary>
      /// Ist der Thread ob noch ein Job abgearbeitet wird.
      /// </summary>
      public  bool ThreadBusyState=false; // bool flag

      /// <summary>
      /// Spielt den Sound mit den gespeicherten Flags ab
      /// </summary>
      private void PlayWave()
      {
        // Busy only while PlaySound runs: briefly with SND_ASYNC, for the whole playback with
        // synchronous flags.
        ThreadBusyState=true;
        PlaySound( filename,new IntPtr(hmodule),(uint)dwFlags);
        ThreadBusyState=false;
      }
    }
  }
}
