// Stand-in for ActiproSoftware SyntaxEditor: the syntax languages the designers create
// (SyntaxLanguage, Addons.DotNet.DotNetSyntaxLanguage, Addons.VB.VBSyntaxLanguage,
// Addons.CSharp.CSharpSyntaxLanguage). The stand-in colours no syntax: a language is a component the
// document names, with the one setting the designers give it.
using System.ComponentModel;

namespace ActiproSoftware.SyntaxEditor
{
    public class SyntaxLanguage : Component
    {
        public SyntaxLanguage(IContainer container)
        {
            ErrorDisplayEnabled = true;
            if (container != null) container.Add(this);
        }

        /// <summary>Whether syntax errors would be marked; the stand-in parses nothing, so marks none.</summary>
        public bool ErrorDisplayEnabled { get; set; }
    }
}

namespace ActiproSoftware.SyntaxEditor.Addons.DotNet
{
    public class DotNetSyntaxLanguage : SyntaxLanguage
    {
        public DotNetSyntaxLanguage(IContainer container) : base(container)
        {
        }
    }
}

namespace ActiproSoftware.SyntaxEditor.Addons.VB
{
    public class VBSyntaxLanguage : ActiproSoftware.SyntaxEditor.Addons.DotNet.DotNetSyntaxLanguage
    {
        public VBSyntaxLanguage(IContainer container) : base(container)
        {
        }
    }
}

namespace ActiproSoftware.SyntaxEditor.Addons.CSharp
{
    public class CSharpSyntaxLanguage : ActiproSoftware.SyntaxEditor.Addons.DotNet.DotNetSyntaxLanguage
    {
        public CSharpSyntaxLanguage(IContainer container) : base(container)
        {
        }
    }
}
