/*
 * Starts the program's entry point on a background thread and waits for its message box and then
 * its main window to appear among the open forms. The message box is closed first. Tests then
 * judge the window by counting pixels of a colour class in areas of its background bitmap. Key
 * events are raised by calling the window's protected handlers on its own thread, and bitmap reads
 * also run there. Each test builds its own run, and disposing the run closes the window if the
 * program is still alive.
 */
using System;
using System.Drawing;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Xunit;

// Windows Forms under Mono takes one window at a time.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

// CodKey run as its Main runs it, on its own thread, with the about box answered.
sealed class CodKeyRun : IDisposable
{
  /// <summary>
  /// Client-pixel areas of the two key columns; a key shown in one column is expected to leave no
  /// dark pixels in the other.
  /// </summary>
  public static readonly Rectangle KeyDownColumn = new Rectangle(120, 40, 70, 40);
  public static readonly Rectangle KeyUpColumn = new Rectangle(220, 40, 70, 40);

  public readonly Thread Program;
  /// <summary>
  /// Set by the program's thread if the entry point throws, so a timeout in Find can report why no
  /// form appeared.
  /// </summary>
  Exception failure;
  public readonly Form About;
  public readonly string AboutText;
  public readonly Form Window;

  public CodKeyRun()
  {
    Program = new Thread(() =>
    {
      try { Assembly.Load("part").EntryPoint.Invoke(null, null); }
      catch (Exception e) { failure = e; }
    }) { IsBackground = true };
    Program.Start();
    // Find tries 100 times, 100 ms apart, which gives about ten seconds for each form.
    About = Find("CodKey");
    // Mono's message box is a form that keeps its text in msgbox_text.
    AboutText = (string)About.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(About);
    About.Invoke((Action)About.Close);
    Window = Find("CodKey - коды клавиш");
    // Tests begin only once red header pixels appear, so later counts never see an empty bitmap.
    Assert.True(Until(() => Count(new Rectangle(220, 20, 70, 20), IsRed) > 0), "headers drawn");
  }

  Form Find(string title)
  {
    for (int tries = 0; tries < 100; tries++, Thread.Sleep(100))
    {
      try
      {
        Form found = Application.OpenForms.Cast<Form>().FirstOrDefault(form => form.Text == title);
        if (found != null)
        {
          return found;
        }
      }
      catch (InvalidOperationException)
      {
        // The program's thread changed the open forms while they were read.
      }
    }
    throw new TimeoutException(title + ": " + failure);
  }

  public static bool Until(Func<bool> condition)
  {
    // Checks up to 50 times, 100 ms apart, which is about five seconds, then checks once more so
    // that the final state decides the result.
    for (int tries = 0; tries < 50 && !condition(); tries++)
    {
      Thread.Sleep(100);
    }
    return condition();
  }

  /// <summary>
  /// Channel thresholds sort each pixel: black (0,0,0) is dark, while white (255,255,255) fits none
  /// of the three kinds.
  /// </summary>
  public static bool IsRed(Color color) { return color.R > 150 && color.G < 100 && color.B < 100; }
  public static bool IsBlue(Color color) { return color.B > 150 && color.R < 100 && color.G < 100; }
  public static bool IsDark(Color color) { return color.R < 100 && color.G < 100 && color.B < 100; }

  // How many pixels of one kind the window shows in an area.
  public int Count(Rectangle area, Func<Color, bool> kind)
  {
    // Runs on the window's thread so the bitmap is not read while it is drawn on; a 70 by 40 area
    // means 2800 GetPixel calls.
    return (int)Window.Invoke((Func<int>)(() =>
    {
      Bitmap shown = (Bitmap)Window.BackgroundImage;
      int count = 0;
      for (int x = area.Left; x < area.Right; x++)
        for (int y = area.Top; y < area.Bottom; y++)
          count += kind(shown.GetPixel(x, y)) ? 1 : 0;
      return count;
    }));
  }

  // A key going down or up in the window, as Windows Forms raises it.
  public void Key(string handler, Keys key)
  {
    // The handler is protected on Control, so it is found by name, such as OnKeyDown, and called
    // through reflection.
    MethodInfo raise = typeof(Control).GetMethod(handler, BindingFlags.NonPublic | BindingFlags.Instance);
    Window.Invoke((Action)(() => raise.Invoke(Window, new object[] { new KeyEventArgs(key) })));
  }

  public void Dispose()
  {
    // A test that has already closed the window and joined the thread leaves nothing to close
    // here.
    if (Program.IsAlive)
    {
      Window.Invoke((Action)Window.Close);
      Program.Join(5000);
    }
  }
}

public class CodKeyTests
{
  [Fact]
  public void StartShowsTheAboutBoxThenTheHeadersAndEndsWhenTheWindowCloses()
  {
    using (CodKeyRun run = new CodKeyRun())
    {
      Assert.Equal("CodKey", run.About.Text);
      Assert.Equal("Codkey for SB1, 19.10.2021\rDesigned by R.Sample\rhttps://keycodes-author.example", run.AboutText);
      Assert.Equal(new Size(300, 100), run.Window.ClientSize);
      Assert.True(run.Count(new Rectangle(120, 20, 70, 20), CodKeyRun.IsRed) > 0);
      Assert.True(run.Count(new Rectangle(20, 40, 90, 40), CodKeyRun.IsBlue) > 0);
      Assert.Equal(0, run.Count(CodKeyRun.KeyDownColumn, CodKeyRun.IsDark));
      run.Window.Invoke((Action)run.Window.Close);
      Assert.True(run.Program.Join(5000), "the program ends");
    }
  }

  [Fact]
  public void KeyDownShowsTheKeyInTheKeyDownColumnReplacingTheLastOne()
  {
    using (CodKeyRun run = new CodKeyRun())
    {
      run.Key("OnKeyDown", Keys.M);
      Assert.True(CodKeyRun.Until(() => run.Count(CodKeyRun.KeyDownColumn, CodKeyRun.IsDark) > 0));
      int wide = run.Count(CodKeyRun.KeyDownColumn, CodKeyRun.IsDark);
      run.Key("OnKeyDown", Keys.I);
      Assert.True(CodKeyRun.Until(() => run.Count(CodKeyRun.KeyDownColumn, CodKeyRun.IsDark) < wide), "the white fill erases M before I is drawn");
      Assert.Equal(0, run.Count(CodKeyRun.KeyUpColumn, CodKeyRun.IsDark));
    }
  }

  [Fact]
  public void KeyUpShowsTheKeyInTheKeyUpColumn()
  {
    using (CodKeyRun run = new CodKeyRun())
    {
      run.Key("OnKeyUp", Keys.A);
      Assert.True(CodKeyRun.Until(() => run.Count(CodKeyRun.KeyUpColumn, CodKeyRun.IsDark) > 0));
      Assert.Equal(0, run.Count(CodKeyRun.KeyDownColumn, CodKeyRun.IsDark));
    }
  }
}
