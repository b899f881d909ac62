// Stand-in for the Small Basic library (Microsoft.SmallBasic.Library), which no registry serves:
// the text window, of which only the pause is called.
namespace Microsoft.SmallBasic.Library
{
  public static class TextWindow
  {
    // Waits for a key only while a text window is shown; no member here shows one, so it returns.
    public static void PauseIfVisible()
    {
    }
  }
}
