using System.Collections.Generic;
using System.IO;

namespace Dorrodex
{
	/// <summary>Orders files by last-write time, newest first.</summary>
	public class DateCompareFileInfo : IComparer<FileInfo>
	{
		public int Compare(FileInfo x, FileInfo y)
		{
			return y.LastWriteTime.CompareTo(x.LastWriteTime);
		}
	}
}
