using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

namespace Valvolio.Forms
{
	/// <summary>
	/// Summary description for PCheckBox.
	/// </summary>
	[ToolboxBitmap(typeof(PCheckBox), "Valvolio.PCheckBox.ico"),
	DefaultProperty("Text")]
	public class PCheckBox : System.Windows.Forms.CheckBox
	{
		private bool _readonly=false;

		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		public PCheckBox()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();
		}

		[Localizable(true), Bindable(true)]
		[Category("Behavior")]
		[DefaultValue(false)]
		public bool ReadOnly
		{
			get { return(_readonly); }
			set
			{
				// Clearing AutoCheck stops user clicks from toggling the box while ReadOnly is
				// set.
				AutoCheck=!value;
				_readonly=value;
			}
		}

		/// <summary>
		/// Setting Checked in code still works when ReadOnly is set. AutoCheck is turned on only
		/// for the moment of the assignment and then turned off again.
		/// </summary>
		public new bool Checked
		{
			get { return(base.Checked);}
			set
			{
				if(_readonly)
				{
					AutoCheck=true;
					base.Checked=value;
					AutoCheck=false;
				}
				else
					base.Checked=value;
			}
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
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
