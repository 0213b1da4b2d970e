/*
 * Static helpers for joining and splitting file names and URLs, trimming trailing space and
 * control characters, playing a wave file on a background thread, lenient numeric parsing and
 * splitting one CSV line into fields. Each method works only on its arguments, with no shared
 * state.
 */
using System;
using System.Windows.Forms;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using System.Threading;

namespace Valvolio
{
	/// <summary>
	/// Summary description for Funcs.
	/// </summary>
	public class Funcs
	{
        [DllImport("winmm.dll")]
        public static extern int PlaySound(string lpszSoundName,
                                 int hModule,
                                 int dwFlags);

		public Funcs()
		{
		}


		/// <summary>
		/// Creates a full file name from the specified parts
		/// </summary>
		/// <param name="Path">File path</param>
		/// <param name="Node">File node</param>
		/// <param name="Ext">File extension</param>
		/// <returns></returns>
		public static string AssembleFileName(string Path, string Node, string Ext)
		{
			string fileName;
			fileName=Path;
			// A separator is added only when Path is non-empty and lacks one: ("C:\data", "log",
			// "txt") gives "C:\data\log.txt", while an empty Ext leaves no dot.
			if(!fileName.Equals("") && !fileName.EndsWith("\\") && !fileName.EndsWith("/"))
				fileName=fileName+"\\";
			fileName=fileName+Node;
			if(!Ext.Equals(""))
				fileName=fileName+"."+Ext;

			return(fileName);
		}

		/// <summary>
		/// Splits a full file name into its parts
		/// </summary>
		/// <param name="FileName">Full file name</param>
		/// <param name="Path">File path</param>
		/// <param name="Node">File Node</param>
		/// <param name="Ext">File extention</param>
		public static void SplitFileName(string FileName, ref string Path, ref string Node, ref string Ext)
		{
			int i;
			int j;
			bool FoundPath;

			Ext="";
			FoundPath=false;
			i=FileName.Length;
			j=FileName.Length-1;
			// Scans from the end until a colon or backslash; forward slashes are not treated as
			// separators. Each dot met on the way moves the extension start left, so "name.tar.gz"
			// yields Node "name" and Ext "tar.gz".
			while(j>=0 && !FoundPath)
			{
				switch(FileName[j])
				{
					case '.':
						Ext=FileName.Substring(j+1);
						i=j;
						break;
					case ':':
					case '\\':
						FoundPath=true;
						// continue skips the decrement, so j stays on the separator and the loop
						// condition then stops the scan.
						continue;
				}
				j--;
			}
			// Steps past the separator, or to 0 when none was found: "C:\dir\a.txt" gives Path
			// "C:\dir\", Node "a" and Ext "txt".
			j++;
			Node=FileName.Substring(j,i-j);
			Path=FileName.Substring(0,j);
		}

		/// <summary>
		/// Assembles a full URL from the specified parts
		/// </summary>
		/// <param name="Protocol">URL Protocol</param>
		/// <param name="Domain">URL Domain</param>
		/// <param name="Path">URL Path</param>
		/// <param name="Page">URL Page</param>
		/// <param name="Parameters">URL Parameters</param>
		/// <returns></returns>
		public static string AssembleURL(string Protocol, string Domain, string Path, string Page, string Parameters)
		{
			string Url;
			Url=Protocol;
			if(!Protocol.Equals("") && !Protocol.EndsWith("//"))
				Url=Url+"//";
			Url=Url+Domain;
			if(! Page.StartsWith("/"))
			{
				if(! Domain.Equals("") && ! Domain.EndsWith("/"))
					Url=Url+"/";
				Url=Url+Path;
				if(!Path.Equals("") && !Path.EndsWith("/"))
					Url=Url+"/";
			}
			Url=Url+Page+Parameters;

			return(Url);
		}

		/// <summary>
		/// Splits a full URL into its parts.
		/// </summary>
		/// <param name="Url">Full URL</param>
		/// <param name="Protocol">URL Protocol</param>
		/// <param name="Domain">URL Domain</param>
		/// <param name="Path">URL Path</param>
		/// <param name="Page">URL Page</param>
		/// <param name="Parameters">URL Parameters</param>
		public static void SplitURL(string Url, ref string Protocol, ref string Domain, ref string Path, ref string Page, ref string Parameters)
		{
			int i;
			bool FoundPath;
			char c;

			i=Url.IndexOf(":");
			if(i>=0)
			{
				Protocol=Url.Substring(0,i+1);
				Url=Url.Substring(i+1);
			}
			else
			{
				Protocol="";
			}

			if(Url.StartsWith("//"))
			{
				Url=Url.Substring(2);
			}

			i=Url.IndexOf("/");
			if(i>=0)
			{
				Domain=Url.Substring(0,i);
				Url=Url.Substring(i+1);
			}
			else
			{
				Domain=Url;
				Url="";
			}

			i=Url.Length-1;
			FoundPath=false;
			// Finds the last slash in what follows the domain; everything before it is Path.
			while((i>=0) && (! FoundPath))
			{
				c=Url[i];
				if(c=='/')
				{
					FoundPath=true;
				}
				else
					i--;
			}

			if(FoundPath)
			{
				Path=Url.Substring(0,i);
				Url=Url.Substring(i+1);
			}
			else
			{
				Path="";
			}

			i=Url.IndexOf("?");
			if(i>=0)
			{
				Page=Url.Substring(0,i);
				Parameters=Url.Substring(i);
			}
			else
			{
				Page=Url;
				Parameters="";
			}
		}

		/// <summary>
		/// Strips non-numeric traling whitespace characters from a string.
		/// </summary>
		/// <param name="s">Strip</param>
		/// <returns></returns>
		public static string Strip(string s)
		{
			int i;

			for(i=s.Length-1; i>=0; i--)
			{
				bool strip;
				switch(s.Substring(i,1))
				{
					case " ":
					case "\x00":
					case "\x09":
					case "\x0a":
					case "\x0d":
					case "\x0c":
					case "\x1a":
						strip=true;
						break;
					default:
						strip=false;
						break;
				}
				if(!strip)
					break;
			}
			// i ends at the last kept character, or at -1 when every character can be stripped,
			// which returns an empty string.
			return(s.Substring(0,i+1));
		}

		public static void PlaySound(string WaveFile)
		{
			// Runs the native call on a new thread so the caller does not wait on it.
			Thread playAudio = new Thread(new ParameterizedThreadStart(PlaySoundInThread));
			playAudio.Start(WaveFile);
		}

		private static void PlaySoundInThread(object WaveFile)
		{
			//Play Sound.
			PlaySound((string)WaveFile, 0, 0x00020000);
		}

        public static bool IsNumeric(string p)
        {
            double _myDouble;
            return (double.TryParse(p, out _myDouble));
        }

        public static double Val(string p)
        {
            double _myDouble;
            if(double.TryParse(p, out _myDouble))
                return(_myDouble);
            // Unparseable input returns 0, the same as the text "0"; IsNumeric tells the two
            // apart.
            return(0d);
        }

        /// <summary>
        /// Quoted fields may hold commas and doubled quotes; unquoted fields are trimmed. For
        /// example, "x""y", b gives x"y and b. A quote opens a field only as its first character,
        /// so a space before it makes the field unquoted.
        /// </summary>
        public static List<string> SplitCsv(string CsvLine)
        {
            List<string> _arrData=new List<string>();
            int _i=0;
            while(_i < CsvLine.Length)
            {
                if(CsvLine[_i].Equals('"'))
                {
                    int _iq = _i + 1;
                    while(_iq < CsvLine.Length)
                    {
                        if(CsvLine[_iq].Equals('"'))
                        {
                            // A doubled quote is stepped over as one escaped quote; a single quote
                            // ends the field.
                            if(_iq+1 < CsvLine.Length && CsvLine[_iq+1].Equals('"'))
                            {
                                _iq++;
                            }
                            else
                                break;
                        }
                        _iq++;
                    }
                    _arrData.Add(CsvLine.Substring(_i+1,_iq-(_i+1)).Replace("\"\"","\""));
                    _i=_iq;
                    // Anything between the closing quote and the next comma is dropped.
                    while(_i < CsvLine.Length)
                    {
                        if(CsvLine[_i].Equals(','))
                            break;
                        _i++;
                    }
                }
                else
                {
                    int _iNextComma=CsvLine.IndexOf(",",_i);
                    // A trailing comma adds no empty final field: "a," gives only "a".
                    if(_iNextComma >= 0)
                    {
                        _arrData.Add(CsvLine.Substring(_i,_iNextComma-_i).Trim());
                        _i=_iNextComma;
                    }
                    else
                    {
                        _arrData.Add(CsvLine.Substring(_i).Trim());
                        // Set to the last index so the shared increment below ends the loop.
                        _i=CsvLine.Length-1;
                    }

                }
                _i++;
            }

            return(_arrData);
        }
    }
}
