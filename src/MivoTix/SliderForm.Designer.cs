  using System.Resources;
  
namespace MivoTix
{
  public partial class SliderForm
  {
    /// <summary>
    /// Required designer variable.
    /// </summary>
    private System.ComponentModel.Container components = null;
    public System.Windows.Forms.TrackBar trackBar1;

    #region Windows Form Designer generated code
    /// <summary>
    /// Required method for Designer support - do not modify
    /// the contents of this method with the code editor.
    /// </summary>
    private void InitializeComponent()
    {
      this.components = new System.ComponentModel.Container();
      this.trackBar1 = new System.Windows.Forms.TrackBar();
      ((System.ComponentModel.ISupportInitialize)(this.trackBar1)).BeginInit();
      this.SuspendLayout();
      // 
      // trackBar1
      // 
      this.trackBar1.BackColor = System.Drawing.SystemColors.Control;
      this.trackBar1.ForeColor = System.Drawing.SystemColors.Control;
      this.trackBar1.Location = new System.Drawing.Point(0, 0);
      this.trackBar1.Maximum = 1000;
      this.trackBar1.Minimum = 1;
      this.trackBar1.Name = "trackBar1";
      this.trackBar1.Size = new System.Drawing.Size(28, 168);
      this.trackBar1.TickFrequency = 30;
      this.trackBar1.TickStyle = System.Windows.Forms.TickStyle.Both;
      this.trackBar1.Value = 1;
      // 
      // SliderForm
      // 
      this.AutoScaleBaseSize = new System.Drawing.Size(5, 13);
      this.BackColor = System.Drawing.Color.Black;
      this.ClientSize = new System.Drawing.Size(28, 167);
      this.ControlBox = false;
      this.Controls.Add(this.trackBar1);
      this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None;
      this.MaximumSize = new System.Drawing.Size(34, 200);
      this.MinimizeBox = false;
      this.MinimumSize = new System.Drawing.Size(34, 200);
      this.Name = "SliderForm";
      this.ShowInTaskbar = false;
      this.Text = "SliderForm";
      ((System.ComponentModel.ISupportInitialize)(this.trackBar1)).EndInit();
      this.ResumeLayout(false);

    }
    #endregion
  }
}
