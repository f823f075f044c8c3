/*
 * Turns on the WS_EX_COMPOSITED extended window style, which double-buffers child painting, except
 * on Windows NT version 5.1.
 */
using System;
using System.Windows.Forms;

namespace ModernControls
{
	public class CompositedPanel : Panel
	{
		public const int WS_EX_COMPOSITED = 0x02000000;
		
		protected override CreateParams CreateParams
		{
			get
			{
				CreateParams cparams = base.CreateParams;
				
				// The flag is OR-ed in, so styles set by base.CreateParams are kept.
				if( !(Environment.OSVersion.Platform == PlatformID.Win32NT && Environment.OSVersion.Version.Major == 5 && Environment.OSVersion.Version.Minor == 1) )
					cparams.ExStyle |= WS_EX_COMPOSITED; // Turn on WS_EX_COMPOSITED
					
				return cparams;
			}
		}
	}
}
