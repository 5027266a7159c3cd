// Stand-in for the vendor assembly Infragistics.Win: the typed enumerator that the vendor's collections hand out.
using System.Collections;
using System.Collections.Generic;

namespace Infragistics.Shared
{
    public class TypedEnumerator<T> : IEnumerator<T>
    {
        readonly IEnumerator<T> _inner;
        public TypedEnumerator(IEnumerable<T> items) { _inner = new List<T>(items).GetEnumerator(); }
        public T Current => _inner.Current;
        object IEnumerator.Current => _inner.Current;
        public bool MoveNext() => _inner.MoveNext();
        public void Reset() => _inner.Reset();
        public void Dispose() { }
    }
}
