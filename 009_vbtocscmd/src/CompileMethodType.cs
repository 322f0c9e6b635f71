/*
 * Defines three compile-method options with fixed integer values 0 to 2.
 */
namespace vbtocscmd
{
    public enum CompileMethodType
    {
        Net_Framework = 0,
        Visual_Studio = 1,
        Visual_Studio_If_Necessary = 2
    }
}
