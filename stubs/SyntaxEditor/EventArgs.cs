// Stand-in for ActiproSoftware SyntaxEditor: the event arguments and handlers of the editor's
// SelectionChanged and PasteDragDrop events.
using System;
using System.Windows.Forms;

namespace ActiproSoftware.SyntaxEditor
{
    public delegate void SelectionEventHandler(object sender, SelectionEventArgs e);

    public delegate void PasteDragDropEventHandler(object sender, PasteDragDropEventArgs e);

    public class SelectionEventArgs : EventArgs
    {
        public SelectionEventArgs(Selection selection)
        {
            Selection = selection;
        }

        public Selection Selection { get; private set; }
    }

    /// <summary>
    /// Raised before pasted or dropped text goes in. A handler may change Text (Nothing or "" inserts
    /// nothing) and, for a drop, set DragEventArgs.Effect. DragEventArgs is Nothing for a paste.
    /// </summary>
    public class PasteDragDropEventArgs : EventArgs
    {
        public PasteDragDropEventArgs(PasteDragDropSource source, IDataObject dataObject, DragEventArgs dragEventArgs, string text)
        {
            Source = source;
            DataObject = dataObject;
            DragEventArgs = dragEventArgs;
            Text = text;
        }

        public PasteDragDropSource Source { get; private set; }

        public IDataObject DataObject { get; private set; }

        public DragEventArgs DragEventArgs { get; private set; }

        public string Text { get; set; }
    }
}
