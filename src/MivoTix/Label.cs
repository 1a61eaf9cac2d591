/*
 * A Windows Forms Label subclass that adds only a designer component container. The container is
 * created in the constructor and disposed together with the control.
 */
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace MivoTix
{
    /// <summary>
    /// RefreshProperties.All makes the designer's property grid reread every property when one of
    /// them changes.
    /// </summary>
    [ToolboxBitmap(typeof(System.Windows.Forms.Label))]
    [RefreshProperties(RefreshProperties.All)]
    public class Label : System.Windows.Forms.Label                        
    {
        #region Klassenvariablen
        private System.ComponentModel.Container components = null;
        #endregion

        #region Konstruktor
        public Label()
        {
            InitializeComponent();
        }
        #endregion

        protected override void Dispose( bool disposing )
        {
            // Owned components are released only on an explicit Dispose, not when the finalizer
            // runs.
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
