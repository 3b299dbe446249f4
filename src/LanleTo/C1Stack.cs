namespace LanleTo {
	using System;
	using System.Collections;

    // Extend ArrayList rather than containment because otherwise we need to override
    // _so_ _many_ methods.
	public class C1Stack : ArrayList {
		/// <summary>
		/// add an element to the stack.
		/// </summary>
		/// <param name="o">object to push onto stack</param>
		public void Push(Object o) {
			Add(o);
		}

		/// <summary>
		/// pop the last element off the stack, returning it
		/// </summary>
		public Object Pop() {
			// Popping an empty stack throws from the index access.
			int index = Count - 1;
			Object result = this[index];
			RemoveAt(index);
			return result;
		}
	
		public Object Peek() {
			int index = Count - 1;
			// Unlike Pop, an empty stack yields null here, which cannot be told apart from a
			// pushed null.
			if (index >= 0) return this[index];
			else return null;
		}
		public Object Top {
			get { return Peek(); }
		}
		/// <summary>
		/// read only property to get the number of elements in the stack
		/// </summary>
		public int Length {
			get { return Count; }
		}

		public bool IsEmpty {
			get { return this.Count == 0; }
		}

        public bool IsIndexInBounds(int idx) {
            return (idx >= 0 && idx < Count);
        }
    }
}
