/*
 * Base dialog form that paints a diagonal gradient behind its controls and turns Return into Tab
 * while EnterSameAsTab is set. When DampenButtons is on, it disables every Button in its control
 * tree during Load and re-enables them on the first tick of a one-shot timer. Buttons it disables
 * are marked through their Tag, so the later pass re-enables only those.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.ComponentModel;
using System.Windows.Forms;

namespace Valvolio.Forms
{
	/// <summary>
	/// Summary description for PForm.
	/// </summary>
	[DefaultProperty("Text")]
	public class PForm : System.Windows.Forms.Form
	{
		private System.Windows.Forms.Timer oneShot;
		private bool _enterSameAsTab;
		private Color _gradientColor1;
		private Color _gradientColor2;
		private LinearGradientMode _gradientMode;
		private bool _dampenButtons;
		/// <summary>
		/// Holds the original Tag of each disabled button whose Tag was not a string, so that
		/// object can be put back once the marker is removed.
		/// </summary>
		private readonly Dictionary<Control, object> _savedTags = new Dictionary<Control, object>();

		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.Container components = null;

		public PForm()
		{
			// This call is required by the Windows.Forms Designer.
			InitializeComponent();

			// KeyPreview lets PForm_KeyDown see Return before the focused control handles it.
			KeyPreview=true;
			EnterSameAsTab=true;
			GradientColor1=Color.LightBlue;
			GradientColor2=Color.DarkBlue;
			GradientMode=LinearGradientMode.ForwardDiagonal;
			ShowIcon=false;
			ShowInTaskbar=false;
			StartPosition=FormStartPosition.CenterParent;
			MaximizeBox=false;
			FormBorderStyle=FormBorderStyle.FixedDialog;
			AutoScaleDimensions=new SizeF(8f, 15f);
			AutoScaleMode=AutoScaleMode.Font;
			Font = new Font(Font.FontFamily,9,FontStyle.Bold);
		}

		private void PForm_Load(object sender, System.EventArgs e)
		{
			if(DampenButtons)
			{
				setButtonState(this, false);
			}
			// The timer starts after the buttons are disabled, so they stay off until its first
			// Tick, which also stops the timer.
			this.oneShot.Enabled=true;
		}

		private void oneShot_Tick(object sender, System.EventArgs e)
		{
			this.oneShot.Enabled=false;
			if(DampenButtons)
			{
				setButtonState(this, true);
			}
		}

		private void setButtonState(Control parent, bool enabled)
		{
			foreach(Control c in parent.Controls)
			{
				// This is an exact type match, so classes derived from Button are neither disabled
				// nor restored.
				if(c.GetType() == typeof(Button))
				{
					if(!enabled)
					{
						if(c.Enabled)
						{
							c.Enabled=false;
							// The QQ prefix marks the button as disabled here: a null Tag becomes
							// "QQ" and a string Tag "ok" becomes "QQok".
							if(c.Tag==null)
								c.Tag="QQ";
							else
							{
								if(!(c.Tag is string))
									_savedTags[c]=c.Tag;
								c.Tag="QQ"+c.Tag.ToString();
							}
                        }
					}
					else
					{
						// Only marked buttons are re-enabled, so buttons that were already
						// disabled at Load stay disabled.
						if(c.Tag!=null && c.Tag.ToString().StartsWith("QQ"))
						{
							c.Enabled=true;
							object saved;
							// A saved object Tag is put back; otherwise the two-character prefix
							// is cut, so "QQok" returns to "ok" and a Tag that was null comes back
							// as an empty string.
							if(_savedTags.TryGetValue(c, out saved) && _savedTags.Remove(c))
								c.Tag=saved;
							else
								c.Tag=c.Tag.ToString().Substring(2);
						}
							
					}
				}

				// Recurses into containers such as panels so nested buttons are reached.
				if(c.HasChildren)
					setButtonState(c, enabled);
			}
		}

		public bool EnterSameAsTab
		{
			get { return(_enterSameAsTab); }
			set { _enterSameAsTab = value; }
		}

		public Color GradientColor1
		{
			get { return(_gradientColor1);}
			set { _gradientColor1=value;}
		}

		public Color GradientColor2
		{
			get { return(_gradientColor2); }
			set { _gradientColor2 = value;}
		}

		public LinearGradientMode GradientMode
		{
			get { return(_gradientMode);}
			set { _gradientMode=value;}
		}

		public bool DampenButtons
		{
			get { return(_dampenButtons);}
			set { _dampenButtons=value;}
		}

		protected override void OnPaint(PaintEventArgs pe)
		{
			base.OnPaint (pe);
			
			Rectangle r=new Rectangle(0,0,Width-1,Height-1);
			Brush b=new LinearGradientBrush(r,GradientColor1, GradientColor2, GradientMode);
			pe.Graphics.FillRectangle(b,r);
		}

		protected override void OnResizeEnd(EventArgs e)
		{
			base.OnResizeEnd (e);
			// Repaints so the gradient is recomputed for the new size.
			Invalidate();
		}

		private void PForm_KeyDown(object sender, System.Windows.Forms.KeyEventArgs e)
		{
			//hacked because by default return activates the action button
			if((EnterSameAsTab && e.KeyCode == Keys.Return))
			{
				e.SuppressKeyPress=true;
				SendKeys.Send("{TAB}");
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

		#region Windows.Forms Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify 
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			this.oneShot = new System.Windows.Forms.Timer(this.components);
			this.SuspendLayout();
			// 
			// oneShot
			// 
			this.oneShot.Tick += new System.EventHandler(this.oneShot_Tick);
			// 
			// PForm
			// 
			this.ClientSize = new System.Drawing.Size(284, 262);
			this.Name = "PForm";
			this.Load += new System.EventHandler(this.PForm_Load);
			this.KeyDown += new System.Windows.Forms.KeyEventHandler(this.PForm_KeyDown);
			this.ResumeLayout(false);
		
		}
		#endregion
	}
}
