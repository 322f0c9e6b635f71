// Stand-in for ActiproSoftware SyntaxEditor: the enumerations the forms name
// (OutliningMode, ScrollBarType, SyntaxEditorSplitType, WordWrapType, SelectionModes, PasteDragDropSource).
namespace ActiproSoftware.SyntaxEditor
{
    /// <summary>How a document's outlining is driven. The stand-in folds nothing; the mode is kept.</summary>
    public enum OutliningMode
    {
        Automatic,
        Manual
    }

    /// <summary>Which scroll bars the editor shows. None shows none; the other values show both.</summary>
    public enum ScrollBarType
    {
        None,
        Both,
        HorizontalAndVertical,
        SmoothScroll
    }

    /// <summary>Split of the editor into panes. The stand-in always shows one view.</summary>
    public enum SyntaxEditorSplitType
    {
        None,
        Hidden
    }

    /// <summary>Wrapping of long lines. Word breaks after spaces where it can, else inside the word.</summary>
    public enum WordWrapType
    {
        None,
        Word,
        WordOrCharacter
    }

    /// <summary>Kind of selection: a stream of text, or a block of columns over the lines.</summary>
    public enum SelectionModes
    {
        ContinuousStream,
        Block
    }

    /// <summary>
    /// What raised a PasteDragDrop event: a clipboard paste, a drop of text dragged inside the editor,
    /// or a drop from outside it. The two copies of the snippet form name the outside drop differently
    /// (ExternalDrop, DragDrop); both names stand for the same value.
    /// </summary>
    public enum PasteDragDropSource
    {
        Paste,
        Drop,
        ExternalDrop,
        DragDrop = ExternalDrop
    }
}
