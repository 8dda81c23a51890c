/*
 * Keeps lines of text as a StringCollection that can also be read or replaced as one
 * newline-joined string, refilled from another collection, or copied out as an array.
 */
using Microsoft.VisualBasic;
using System;
using System.Collections.Specialized;

namespace GalleFen
{
public class EldeNixStringCollection : System.Collections.Specialized.StringCollection
    {
        public string Text 
		{
			get
			{
				if ( Count == 0 ) {
					return String.Empty;
				}
				int i;
				System.Text.StringBuilder s = new System.Text.StringBuilder(10);
				s.Append(this[0]);
				for( i = 1; i < Count; i++)
				{
					s.Append( '\n');
					s.Append( this[i] );
				}
				return s.ToString();
			}

			set 
			{
				Clear();

                // Splitting on '\n' alone means text with "\r\n" keeps a trailing '\r' on each
                // line, and an empty string gives one empty entry; a null value throws.
                string[] a = value.Split('\n');
				AddRange(a);
			}

		}

		public void Assign(StringCollection src)
		{
			Clear();
			if ( src.Count > 0 )
			{
				string[] a = new string[src.Count];
				src.CopyTo(a,0);
				AddRange( a );
			}
		}

        public string[] ToArray()
        {
            string[] a = new string[Count];
            if (Count > 0)
            {
                CopyTo(a, 0);
            }
            return a;
        }

    }
}
