using Evnovo;
using System.Collections.Generic;
using System.Windows;
using System.Windows.Controls;

namespace Obterex.TV {
	/// <summary>
	/// Ordina i frame in base al loro timer
	/// </summary>
	public class OrdinaFrame : IComparer<FrameTv> {
		/// <summary>
		/// Ascending by ProgressTime; equal times compare as 0.
		/// </summary>
		public int Compare( FrameTv x, FrameTv y ) {
			if ( x.ProgressTime < y.ProgressTime )
				return -1;
			else if ( x.ProgressTime > y.ProgressTime )
				return 1;
			return 0;
		}
	}
}
