/*
 * Text box that pads its text to MaxLength with a fill character when focus leaves and strips that
 * padding when focus returns. The padding goes on the side opposite the text alignment. It can
 * also move focus onward once the text reaches MaxLength.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

namespace Valvolio.Forms
{
	/// <summary>
	/// Summary description for PTextBox.
	/// </summary>
	[DefaultProperty("Text"),
	ToolboxBitmap(typeof(PTextBox), "Valvolio.PTextBox.ico")]
	public class PTextBox : System.Windows.Forms.TextBox
	{
		private string _fillCharacter;
		private bool _tabWhenFull;
		/// <summary>
		/// True between Enter and Leave; Leave clears it before padding, so the padded text does
		/// not trigger the automatic Tab.
		/// </summary>
		private bool hasFocus=false;

		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		public PTextBox()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();
		}

		[Localizable(true), Category("Behavior"), Bindable(true), DefaultValue("")]
		public string FillCharacter
		{
			get { return(_fillCharacter);}
			set { _fillCharacter=value;}
		}

		[Localizable(true), Category("Behavior"), Bindable(true)]
		[DefaultValue(false)]
		public bool TabWhenFull
		{
			get { return(_tabWhenFull); }
			set{	_tabWhenFull=value;}
		}

		private void PTextBox_TextChanged(object sender, System.EventArgs e)
		{
			// SendWait sends Tab to move focus to the next control once the typed text fills
			// MaxLength.
			if(hasFocus && TabWhenFull && Text.Length >= MaxLength)
				SendKeys.SendWait("{TAB}");
		}

		private void PTextBox_Enter(object sender, System.EventArgs e)
		{
			hasFocus=true;
			if(FillCharacter!=null && !FillCharacter.Equals(""))
			{
				int minLength=0;
				int maxLength=Text.Length;
				switch(TextAlign)
				{
					case HorizontalAlignment.Left:
						// Left-aligned text is padded on the right, so trailing fill characters
						// are counted off: "AB__" with fill "_" keeps length 2 and yields "AB".
						for(int i=maxLength;i>0;i--)
						{
							if(!Text.Substring(i-1,1).Equals(FillCharacter))
								break;
							maxLength--;
						}
						break;
					case HorizontalAlignment.Right:
						// Right-aligned text is padded on the left: "__12" skips two leading
						// fills, giving Substring(2, 2) = "12". Centered text matches neither case
						// and is reassigned unchanged.
						for(int i=0;i<Text.Length;i++)
						{
							if(!Text.Substring(i,1).Equals(FillCharacter))
								break;
							else
							{
								minLength++;
								maxLength--;
							}
						}
						break;
				}
				Text=Text.Substring(minLength,maxLength);
			}
			else
				SelectionStart=0;
		}

		private void PTextBox_Leave(object sender, System.EventArgs e)
		{
			hasFocus=false;
			if(FillCharacter!=null && !FillCharacter.Equals("") && MaxLength > Text.Length)
			{
				// Only the first character of FillCharacter is repeated; with MaxLength 5, text
				// "12" and fill "0", Right alignment gives "00012".
				string Fill=new string(FillCharacter.ToCharArray()[0], (MaxLength-Text.Length));
				switch(TextAlign)
				{
					case HorizontalAlignment.Left:
						Text=Text+Fill;
						break;
					case HorizontalAlignment.Right:
						Text=Fill+Text;
						break;
				}
			}
			else
				SelectionStart=0;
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
			this.SuspendLayout();
			// 
			// PTextBox
			// 
			this.TextChanged += new System.EventHandler(this.PTextBox_TextChanged);
			this.Leave += new System.EventHandler(this.PTextBox_Leave);
			this.Enter += new System.EventHandler(this.PTextBox_Enter);
			this.ResumeLayout(false);

		}
		#endregion
	}
}
