/*
 * Describes a set of page numbers as a flat sequence in which a Dash marker between two numbers
 * means an inclusive range, a trailing Dash runs to the end, and a leading Dash starts from zero.
 * Constructors build that sequence from text, a from/to pair, a list or printer settings, and
 * track the largest number seen in _maxPage. IsPageInRange walks the sequence to test membership,
 * and a null sequence counts every page as in range.
 */
using System;
using System.Collections;
using System.Drawing.Printing;


using C1.C1PrintDocument.DocEngine;
using C1.C1PrintDocument.DocEngine.Src;

using LanleTo;

namespace C1.C1PrintDocument
{
	// Represents a set of page number within the document
	//
	public class PrintPageRange
	{
		/// <summary>
		/// Stored between page numbers; int.MinValue never equals a positive page number.
		/// </summary>
		public const int Dash		= int.MinValue;

		private C1Stack				_pages;
		private int					_maxPage;

		/**
		 * Contructors
		 */

		public PrintPageRange(int maxPage) : base()
		{
			_maxPage = maxPage;
		}

		// accepts string similar to Printer pages settings in Acrobat: "1,2,3-5,9-"
		public PrintPageRange(string range) : base()
		{
			_pages = new C1Stack();

			// Commas and spaces both separate items, so "1, 3-5" and "1 3-5" parse alike; empty
			// items from doubled separators are skipped.
			string[] parts = range.Split(new char[]{',', ' '});
			foreach (string part in parts)
			{
				if (part.Length == 0)
					continue;

				// The limit of 2 splits at the first dash only: "9-" stores 9 then Dash, and "-5"
				// stores Dash then 5.
				string[] pp = part.Split(new char[]{'-'}, 2);
				if (pp.Length == 2)
				{
					// "2-4", "9-", "-5"
					if (pp[0].Length != 0)
						_pages.Push(int.Parse(pp[0], System.Globalization.CultureInfo.InvariantCulture));
					_pages.Push(Dash);
					if (pp[1].Length != 0)
						_pages.Push(int.Parse(pp[1], System.Globalization.CultureInfo.InvariantCulture));
				}
				else if (pp.Length == 1)
				{
					if (part[0] == '-')
					{
						// all pages up to pp[1]
						_pages.Push(Dash);
					}
					_pages.Push(int.Parse(pp[0], System.Globalization.CultureInfo.InvariantCulture));
					if (part[part.Length-1] == '-')
					{
						// pp[0] to ALL pages at the end
						_pages.Push(Dash);
					}
				}
				else
				{
					_pages.Push(int.Parse(part, System.Globalization.CultureInfo.InvariantCulture));
				}
			}

			// Dash is int.MinValue and never raises the maximum; for "1,3-5,9-" _maxPage ends at
			// 9.
			foreach(int p in _pages)
				_maxPage = Math.Max(_maxPage, p);
		}

		public PrintPageRange(int from, int to) : base()
		{
			_pages = new C1Stack();
			_pages.Push(from);
			_pages.Push(Dash);
			_pages.Push(to);

			_maxPage = to;
		}

		public PrintPageRange(IEnumerable pages) : base()
		{
			_pages = new C1Stack();

			foreach (int p in pages)
			{
				_pages.Push(p);
				_maxPage = Math.Max(_maxPage, p);
			}
		}

		/// <summary>
		/// A null ps leaves _pages null (all pages). A selection range throws, and any other range
		/// spans MinimumPage through MaximumPage.
		/// </summary>
		public PrintPageRange(PrinterSettings ps) : base()
		{
			if (ps != null)
			{
				_pages = new C1Stack();

				if (ps.PrintRange == PrintRange.SomePages)
				{
					_pages.Push(ps.FromPage);
					_pages.Push(Dash);
					_pages.Push(ps.ToPage);

					_maxPage = ps.ToPage;
				}
				else if (ps.PrintRange == PrintRange.Selection)
				{
					throw new ArgumentOutOfRangeException(
						"rintPageRange can not be initialized from a PrinterSettings with a selection range");
				}
				else
				{
					_pages.Push(ps.MinimumPage);
					_pages.Push(Dash);
					_pages.Push(ps.MaximumPage);

					_maxPage = ps.MaximumPage;
				}
			}
		}

		/**
		 * Public interface
		 */

		public bool IsPageInRange(int pageNo)
		{
			if (_pages == null)
				return true;

			bool		dash = false;
			int			from = 0;
			// With the sequence 3, Dash, 5 and page 4: 3 sets from, Dash sets dash, and 5 finds 3
			// <= 4 <= 5, so the result is true. A Dash at the very end accepts any page from the
			// last start onward.
			for (int i = 0; i < _pages.Length; i++)
			{
				int p = (int) _pages[i];

				if (p == pageNo)
					return true;
				else if (p == Dash)
				{
					if (i+1 == _pages.Length && pageNo >= from)
						return true;
					dash = true;
				}
				else if (dash)
				{
					if (pageNo >= from && pageNo <= p)
						return true;
					dash = false;
				}
				else
				{
					from = p;
				}
			}
			return false;
		}

		public int MaxPage
		{
			get	{ return _maxPage; }
			set	{ _maxPage = value; }
		}

		public int MinPage
		{
			get
			{
				if (_pages == null)
					return 0;

				// Dash markers are skipped. An empty sequence, or one open at the start ("-5"), reports 0
				// as a range of every page does.
				int min = _pages.Length > 0 && (int)_pages[0] == Dash ? 0 : int.MaxValue;
				foreach (int p in _pages)
				{
					if (p != Dash)
						min = Math.Min(min, p);
				}

				return min == int.MaxValue ? 0 : min;
			}
		}
	}
}
