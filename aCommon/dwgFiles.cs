/*
 * Replaces a drawing with a .bak copy by copying it and then deleting the original. Problems are
 * reported through Methods.pln.
 */
using System;
using System.IO;

namespace aCommon
{
	public class dwgFiles
	{
		// Turns the drawing into its .bak copy; returns true when the original is gone afterwards
		public static bool makeDwgBak(string pathAndFilename, bool showWarning)
		{
			bool result = false;
			FileInfo fileInfo = new FileInfo(pathAndFilename);
			if (fileInfo.Exists)
			{
				// A read-only file is always reported; showWarning only controls the missing-file
				// message.
				if (fileInfo.IsReadOnly)
				{
					Methods.pln(string.Format("The file {0} is Read-Only and cannot be modified.", pathAndFilename));
				}
				else
				{
					string bakPath = Path.ChangeExtension(fileInfo.FullName, ".bak");
					FileInfo bakInfo = new FileInfo(bakPath);
					if (bakInfo.Exists)
					{
						// The old .bak is removed because CopyTo without overwrite throws when the
						// target exists.
						bakInfo.Delete();
					}
					fileInfo.CopyTo(bakPath);
					// The original is deleted only after a fresh lookup confirms the copy exists.
					bakInfo = new FileInfo(bakPath);
					if (bakInfo.Exists)
					{
						fileInfo.Delete();
						fileInfo = new FileInfo(pathAndFilename);
						if (!fileInfo.Exists)
						{
							result = true;
						}
					}
				}
			}
			else if (showWarning)
			{
				Methods.pln(string.Format("The file {0} does not exist.", pathAndFilename));
			}
			return result;
		}
	}
}
