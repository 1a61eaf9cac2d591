using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace MivoTix 
{
    /// <summary>
    /// Plain TrackBar with its own toolbox entry.
    /// </summary>
    [ToolboxBitmap( typeof(System.Windows.Forms.TrackBar) )]
    public class Slider : System.Windows.Forms.TrackBar
    {
        private System.ComponentModel.Container components = null;

        public Slider()
        {
            InitializeComponent();
        }
        /// <summary>
        /// The container holds nothing added here; it is released only on explicit disposal, before
        /// the TrackBar cleans up.
        /// </summary>
        protected override void Dispose( bool disposing )
        {
            if( disposing )
            {
                if (components != null) 
                {
                    components.Dispose();
                }
            }
            base.Dispose( disposing );
        }

        #region Component Designer generated code
        /// <summary>
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
        }
        #endregion
    }
}
