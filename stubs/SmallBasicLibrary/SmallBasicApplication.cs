// Stand-in for the Small Basic library (Microsoft.SmallBasic.Library), which no registry serves:
// the start and end that the compiled program calls around its statements.
namespace Microsoft.SmallBasic.Library.Internal
{
  public static class SmallBasicApplication
  {
    // Nothing needs setting up before the program's first statement.
    public static void BeginProgram()
    {
    }

    // Keeps the program running while its graphics window is open, handling its events.
    public static void EndProgram()
    {
      if (GraphicsWindow.Opened != null)
      {
        System.Windows.Forms.Application.Run(GraphicsWindow.Opened);
      }
    }
  }
}
