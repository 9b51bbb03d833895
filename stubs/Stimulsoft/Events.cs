// Stand-in for the Stimulsoft report engine (Stimulsoft.Report.Events): the event arguments and handlers
// that the generated report code wires (GetValue, GetTag, group conditions, filters).
using System;

namespace Stimulsoft.Report.Events
{
    public class StiGetValueEventArgs : EventArgs
    {
        /// <summary>Value the component prints (as text).</summary>
        public object Value { get; set; }

        /// <summary>The text is a placeholder resolved later through SetText (totals, page N of M).</summary>
        public bool StoreToPrinted { get; set; }
    }

    public delegate void StiGetValueEventHandler(object sender, StiGetValueEventArgs e);

    public class StiValueEventArgs : EventArgs
    {
        public object Value { get; set; }

        public StiValueEventArgs() { }

        public StiValueEventArgs(object value)
        {
            Value = value;
        }
    }

    public delegate void StiValueEventHandler(object sender, StiValueEventArgs e);

    public class StiFilterEventArgs : EventArgs
    {
        public bool Value { get; set; } = true;
    }

    public delegate void StiFilterEventHandler(object sender, StiFilterEventArgs e);
}
