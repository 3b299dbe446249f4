// Stand-in for the vendor's zip library: the members WebServer, ZipCache and C1DemoFormDesigner call, on System.IO.Compression.
using System;
using System.IO;
using System.IO.Compression;

namespace C1.C1Zip
{
	/// <summary>
	/// A zip file on disk. Create starts a new one that entries can be added to; Open reads one.
	/// </summary>
	public class C1ZipFile
	{
		private ZipArchive archive;

		public void Create(string fileName)
		{
			Close();
			archive = new ZipArchive(File.Create(fileName), ZipArchiveMode.Update);
		}
		public void Open(string fileName)
		{
			Close();
			archive = ZipFile.OpenRead(fileName);
		}
		public void Close()
		{
			if (archive != null)
				archive.Dispose();
			archive = null;
		}
		public C1ZipEntryCollection Entries
		{
			get { return new C1ZipEntryCollection(archive); }
		}
	}

	public class C1ZipEntryCollection
	{
		private ZipArchive archive;

		internal C1ZipEntryCollection(ZipArchive archive)
		{
			this.archive = archive;
		}
		public int Count
		{
			get { return archive.Entries.Count; }
		}
		public C1ZipEntry this[int index]
		{
			get { return new C1ZipEntry(archive.Entries[index]); }
		}
		/// <summary>
		/// The entry with this name (paths use '/'), matched without regard to case as on Windows;
		/// null when there is none.
		/// </summary>
		public C1ZipEntry this[string name]
		{
			get
			{
				foreach (ZipArchiveEntry e in archive.Entries)
					if (string.Equals(e.FullName, name, StringComparison.OrdinalIgnoreCase))
						return new C1ZipEntry(e);
				return null;
			}
		}
		/// <summary>
		/// Adds a file under its name without the folder.
		/// </summary>
		public void Add(string fileName)
		{
			archive.CreateEntryFromFile(fileName, Path.GetFileName(fileName));
		}
		/// <summary>
		/// Writes an entry to a file, creating its folder and replacing a file that is there.
		/// </summary>
		public void Extract(int index, string destFileName)
		{
			Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(destFileName)));
			archive.Entries[index].ExtractToFile(destFileName, true);
		}
	}

	public class C1ZipEntry
	{
		private ZipArchiveEntry entry;

		internal C1ZipEntry(ZipArchiveEntry entry)
		{
			this.entry = entry;
		}
		/// <summary>
		/// The entry's path inside the zip; a folder's ends with '/'.
		/// </summary>
		public string FileName
		{
			get { return entry.FullName; }
		}
		public long SizeCompressed
		{
			get { return entry.CompressedLength; }
		}
		public Stream OpenReader()
		{
			return entry.Open();
		}
	}
}
