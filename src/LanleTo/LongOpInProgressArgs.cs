/*
 * Event data holding one public settable boolean field, CancelIfPossible.
 */
using System;

#pragma warning disable 1591

namespace LanleTo
{
    public class LongOpInProgressArgs : EventArgs
    {
        public bool CancelIfPossible;
    }
}
