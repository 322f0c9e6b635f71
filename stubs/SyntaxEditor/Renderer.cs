// Stand-in for ActiproSoftware SyntaxEditor: VisualStudio2005SyntaxEditorRenderer, the renderer the
// designers give an editor. The stand-in editor paints with system colours; the renderer keeps its
// one setting.
namespace ActiproSoftware.SyntaxEditor
{
    public class VisualStudio2005SyntaxEditorRenderer
    {
        public VisualStudio2005SyntaxEditorRenderer()
        {
            ResetAllPropertiesOnSystemColorChange = true;
        }

        public bool ResetAllPropertiesOnSystemColorChange { get; set; }
    }
}
