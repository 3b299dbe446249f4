/*
 * Tests the LanleTo helpers: FindTypeByName looking a type up by full name across assemblies,
 * DbErrors writing row and column errors onto a DataRowView or onto a C1.Data.C1DataRow, C1Stack's
 * last-in-first-out behaviour, and UisSorter's ordering together with UIString's reset. The
 * C1DataRow class at the end logs each call, so the test can see which overload DbErrors reached.
 */
using System;
using System.Data;
using LanleTo;
using Xunit;

public class LanleToTests
{
	[Fact]
	public void FindTypeByNameSearchesLoadedAndReferencedAssemblies()
	{
		// Pair comes from the tested assembly and FactAttribute from xunit; an unknown name is
		// expected to give null, not an exception.
		Assert.Same(typeof(Pair), FindTypeByName.Find("LanleTo.Pair"));
		Assert.Same(typeof(FactAttribute), FindTypeByName.Find("Xunit.FactAttribute"));
		Assert.Null(FindTypeByName.Find("No.Such.Type"));
	}

	[Fact]
	public void DbErrorsSetTextsOnRowViews()
	{
		DataTable t = new DataTable();
		t.Columns.Add("A");
		t.Columns.Add("B");
		t.Rows.Add("1", "2");
		DataRowView v = t.DefaultView[0];
		Assert.True(DbErrors.SetFieldError(v, "A", "bad A"));
		// Index 1 is column B, so the by-name and by-ordinal overloads both land on the same row.
		Assert.True(DbErrors.SetFieldError(v, 1, "bad B"));
		Assert.True(DbErrors.SetRowError(v, "bad row"));
		Assert.Equal("bad A", t.Rows[0].GetColumnError("A"));
		Assert.Equal("bad B", t.Rows[0].GetColumnError("B"));
		Assert.Equal("bad row", t.Rows[0].RowError);
		// A null row and a plain DataRow that is not a view are both expected to return false.
		Assert.False(DbErrors.SetRowError(null, "x"));
		Assert.False(DbErrors.SetFieldError(t.Rows[0], "A", "x"));
	}

	[Fact]
	public void DbErrorsUseTheC1DataRowOfTheRowsAssembly()
	{
		C1.Data.C1DataRow row = new C1.Data.C1DataRow();
		Assert.True(DbErrors.SetFieldError(row, "A", "bad A"));
		// Index 2 is passed through even though this row has no columns; the log shows that the
		// int overload ran.
		Assert.True(DbErrors.SetFieldError(row, 2, "bad 2"));
		Assert.True(DbErrors.SetRowError(row, "bad row"));
		Assert.Equal("A=bad A;2=bad 2;", row.Log);
		Assert.Equal("bad row", row.RowError);
		Assert.False(DbErrors.SetRowError("not a row", "x"));
	}

	[Fact]
	public void C1StackIsLastInFirstOut()
	{
		C1Stack s = new C1Stack();
		// Peek on an empty stack yields null, while Pop on an empty stack is expected to throw
		// below.
		Assert.Null(s.Peek());
		s.Push(1);
		s.Push(new Pair("a", null));
		Assert.Equal("a", ((Pair) s.Top).First);
		// With two items, index 1 is in bounds and index 2 is not.
		Assert.True(s.IsIndexInBounds(1));
		Assert.False(s.IsIndexInBounds(2));
		Assert.Equal("a", ((Pair) s.Pop()).First);
		Assert.Equal(1, s.Pop());
		Assert.True(s.IsEmpty);
		Assert.Throws<ArgumentOutOfRangeException>(() => s.Pop());
	}

	[Fact]
	public void UIStringsSortByOrdinalThenKey()
	{
		UisSorter[] items = {
			new UisSorter(1, "b", new UIString(2, "x", "")),
			new UisSorter(2, "c", new UIString(1, "y", "")),
			new UisSorter(3, "a", new UIString(2, "z", "")),
		};
		// Items sort by the UIString ordinal first: c has ordinal 1, while b and a tie at 2 and
		// fall back to key order, giving "cab".
		Array.Sort(items);
		Assert.Equal("cab", items[0].StrKey + items[1].StrKey + items[2].StrKey);
		// Comparing with null gives 1, so a null sorts before any item.
		Assert.Equal(1, items[0].CompareTo(null));

		UIString uis = items[0].Uis;
		uis.Value = "changed";
		Assert.False(uis.IsDefault);
		uis.Reset();
		Assert.True(uis.IsDefault);
		// Reset restores the default "y" that was given to the constructor.
		Assert.Equal("y", uis.Value);
	}
}

namespace C1.Data
{
	// The optional row type that DbErrors looks up by name in the row's own assembly.
	public class C1DataRow
	{
		public string Log = "";
		public string RowError { get; set; }
		/// <summary>
		/// Returns null for any item that is not a C1DataRow.
		/// </summary>
		public static C1DataRow FromDataItem(object item) { return item as C1DataRow; }
		public void SetFieldError(string name, string text) { Log += name + "=" + text + ";"; }
		public void SetFieldError(int index, string text) { Log += index + "=" + text + ";"; }
	}
}
