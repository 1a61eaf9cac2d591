using System.ComponentModel;
using System.Windows.Forms;


namespace MivoTix
{
	/// <summary>
	/// Summary description for SliderForm.
	/// </summary>
	public partial class SliderForm : System.Windows.Forms.Form
	{
		public SliderForm()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			// Only managed components are released when disposing; the base call runs in both
			// cases and stays last.
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}
	}
}
