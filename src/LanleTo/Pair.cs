namespace LanleTo
{
	/// <summary>
	/// The Pair class encapsulates two data objects,
	/// denoted as First and Second. This class can be
	/// used within C# applications and by script code.
	/// </summary>
	public class Pair
	{
		/// <summary>
		/// Untyped holder for two values. Either may be null.
		/// </summary>
		private object _first;
		private object _second;

		public object First
		{
			get { return _first; }
			set { _first = value; }
		}

		public object Second
		{
			get { return _second; }
			set { _second = value; }
		}

		public Pair()
		{
			_first = null;
			_second = null;
		}

		public Pair(object first, object second)
		{
			_first = first;
			_second = second;
		}
	}
}
