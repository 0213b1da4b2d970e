using System.Collections;
using System.Drawing;
using System.Drawing.Imaging;

namespace Valvolio.Imaging
{
	/// <summary>
	/// Summary description for ColorMorphImageZone.
	/// </summary>
	public class ColorMorphImageZone
	{
		internal short colorMatchRange;
		private Color originalColor;
		private Color desiredColor;
		internal short deisiredHue, deisiredSaturation, deisiredBrightness;
		internal short originalHue, originalSaturation, originalBrightness;
		private short _X, _Y, _Width, _Height;
		private bool _isSilver;
		private bool _isBlack;

		internal Hashtable colorLookup;

		/// <summary>
		/// Constructor for this class
		/// </summary>
		/// <param name="X">The x coordinate for the top left corner of the region</param>
		/// <param name="Y">The y coordinate for the top left corner of the region</param>
		/// <param name="Width">The width of the region in pixels</param>
		/// <param name="Height">The height of the region in pixels</param>
		/// <param name="OriginalColor">The color we're looking for in this region</param>
		/// <param name="DesiredColor">The color we'd like to replace "OriginalColor" with</param>
		/// <param name="ColorMatchPercent">How closely must the color by match (1 - 100). As you make
		///	this number smaller, the more precise the color match is. Basically this calculates the 
		///	hue range that will be acceptable (ie. I want colors that differ by no more than 15 percent)
		///	from the original color. Default is 15.
		///	</param>
		public ColorMorphImageZone(short X, short Y, short Width, short Height, Color OriginalColor, Color DesiredColor, short ColorMatchPercent)
		{
			_isSilver=false;
			_isBlack=false;

			this.X=X;
			this.Y=Y;
			this.Width=Width;
			this.Height=Height;
			this.OriginalColor=OriginalColor;
			this.DesiredColor=DesiredColor;
			this.ColorMatchPercent=ColorMatchPercent;

			buildLookupTable();
		}

		public short X
		{
			get { return(_X);}
			set { _X = value;}
		}

		public short Y
		{
			get { return(_Y);}
			set { _Y = value;}
		}

		public short Width
		{
			get { return(_Width);}
			set { _Width = value;}
		}

		public short Height
		{
			get { return(_Height);}
			set { _Height = value;}
		}

		public Color OriginalColor
		{
			get{return(originalColor);}
			set{
					originalColor=value;
					// Hue is kept in whole degrees from 0 to 359, and saturation and brightness as
					// whole percents from 0 to 100.
					originalHue=(short)originalColor.GetHue();
					originalSaturation=(short)(originalColor.GetSaturation()*100);
					originalBrightness=(short)(originalColor.GetBrightness()*100);
				}
		}

		public Color DesiredColor
		{
			get{return(desiredColor);}
			set{
					desiredColor=value;
					deisiredHue=(short)desiredColor.GetHue();
					deisiredSaturation=(short)(desiredColor.GetSaturation()*100);
					deisiredBrightness=(short)(desiredColor.GetBrightness()*100);
				}
		}

		public short ColorMatchPercent
		{
			// The stored value is a hue span in degrees, not a percent. A percent of 15 gives a
			// span of 54, which reads back as 15.
			get { return((short)(colorMatchRange*100d/360d));}
			set { colorMatchRange=(short)(360*(value/100d));}
		}

		public bool IsSilver
		{
			get { return(_isSilver);}
			set { _isSilver = value;}
		}

		public bool IsBlack
		{
			get { return(_isBlack);}
			set { _isBlack = value;}
		}

		public Color MorphColor
			( Color c)
		{
			// A colour off the table's whole-percent grid is looked up by its own hue, saturation and
			// brightness; one outside the hue window is returned unchanged.
			Color rColor=c;
			if(!colorLookup.ContainsKey(c))
				c=HSBtoRGB((short)c.GetHue(),(short)(c.GetSaturation()*100)/100f,(short)(c.GetBrightness()*100)/100f);

			if(colorLookup.ContainsKey(c))
				rColor=(Color)colorLookup[c];

			return(rColor);
		}

		/// <summary>
		/// Creates a hastable that maps every possible
		/// color in the region to every possible color
		/// in the transformation, whether or not they
		/// exist in the morph. Since everything is 
		/// resolved before that actual morph, there
		/// should be no wasted resources during the
		/// actual morph
		/// </summary>
		private void buildLookupTable()
		{
			int oHue;
			short curHue;
			int sat,bright;
			// The table maps every HSB point in the hue window around the original hue to the same
			// saturation and brightness at the desired hue shifted by the same offset, so the
			// later morph is one lookup per pixel.
			Color[] testColor=new Color[2];
			
			colorLookup = new Hashtable();

			// The window wraps at 360. With original hue 350 and range 54 (15 percent), it starts
			// at 296 and stops at 403-360=43.
			oHue=originalHue-colorMatchRange;
			if(oHue<0) oHue+=360;

			int maxHue;
			maxHue=originalHue+colorMatchRange-1;
			if(maxHue>360) maxHue-=360;

			// The loop runs until the hue lands exactly on maxHue, so maxHue itself is never
			// mapped.
			while(oHue!=maxHue)
			{
				// This keeps the offset from the original hue. With original 200, desired 20 and
				// current 190, the result is 10.
				curHue=(short)(deisiredHue+(oHue-originalHue));
				if(curHue >= 360)
					curHue-=360;
				else if(curHue<0)
					curHue+=360;

				for(sat=0;sat<= 100;sat++)
					for(bright=0;bright<= 100; bright++)
					{
						testColor[0]=HSBtoRGB(oHue,sat/100f,bright/100f);
						testColor[1]=HSBtoRGB(curHue,sat/100f,bright/100f);

						// Different HSB inputs often round to the same RGB colour, and only the
						// first mapping of each colour is kept.
						if(!colorLookup.ContainsKey(testColor[0]))
						{
							try
							{
								colorLookup.Add(testColor[0],testColor[1]);
							}
							catch{}
						}
					}
				oHue++;
				if(oHue>360)oHue-=360;
			}
		}

		public static Color HSBtoRGB(float h, float s, float l)
		{
			float R=0f;
			float G=0f;
			float B=0f;
            float temp1, temp2;
            float[] temp3 = new float[3];

			// The hue is scaled into the range 0 to 1 to match the thirds used for the R, G and B
			// offsets below.
			h/=360;

			if(l==0f)
			{
				R=0f;
				G=0f;
				B=0f;
			}
			else
			{
				if(s==0f)
				{
					R=l;
					G=l;
					B=l;
				}
				else
				{
					temp1 = (l<=0.5f) ? (l) * (1 + s) : (l) + (s) - (l) * (s);
					temp2=2*l - temp1;
				
					temp3[0] = h + 0.33333334f;
					temp3[1] = h;
					temp3[2] = h - 0.33333334f;

					float[] colors=new float[3];
					for(int i=0; i < 3; i++)
					{
						if (temp3[i] < 0) temp3[i] += 1;
						if (temp3[i] > 1) temp3[i] --;

						if ((6d * temp3[i]) < 1) colors[i]= temp2 + (temp1 - temp2) * 6 * temp3[i];
						else if ((2d * temp3[i]) < 1) colors[i] = temp1;
						else if ((3d * temp3[i]) < 2) colors[i] = temp2 + (temp1 - temp2) * (0.66666670f - temp3[i]) * 6;
						else  colors[i] = temp2;
					}

					R = colors[0];
					G = colors[1];
					B = colors[2];
				}
			}

			// Each channel is truncated, not rounded, when scaled to 0 to 255.
			return Color.FromArgb((int)(R*255),(int)(G*255),(int)(B*255));
		}
	}
}
