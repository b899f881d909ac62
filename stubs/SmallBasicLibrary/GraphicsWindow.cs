// Stand-in for the Small Basic library (Microsoft.SmallBasic.Library), which no registry serves:
// the graphics window, a Windows Forms window that keeps what is drawn on it in a bitmap.
using System.Drawing;
using System.Windows.Forms;

namespace Microsoft.SmallBasic.Library
{
  public delegate void SmallBasicCallback();

  public static class GraphicsWindow
  {
    static Form window;
    static Color brushColor = Color.Black;
    static Primitive lastKey = "";

    public static event SmallBasicCallback KeyDown;
    public static event SmallBasicCallback KeyUp;

    // The open window, or null before the program first uses it and after it is closed.
    internal static Form Opened
    {
      get { return window; }
    }

    // The window, shown when the program first uses it.
    static Form Window
    {
      get
      {
        if (window == null)
        {
          window = new Form { BackColor = Color.White, BackgroundImageLayout = ImageLayout.None, FormBorderStyle = FormBorderStyle.FixedSingle, MaximizeBox = false };
          Resize(window.ClientSize);
          window.KeyDown += (sender, e) => Raise(KeyDown, e);
          window.KeyUp += (sender, e) => Raise(KeyUp, e);
          window.FormClosed += (sender, e) => window = null;
          window.Show();
        }
        return window;
      }
    }

    public static Primitive Title
    {
      set { Window.Text = value.ToString(); }
    }

    public static Primitive Width
    {
      set { Resize(new Size((int)value.ToNumber(), Window.ClientSize.Height)); }
    }

    public static Primitive Height
    {
      set { Resize(new Size(Window.ClientSize.Width, (int)value.ToNumber())); }
    }

    public static Primitive BrushColor
    {
      set { brushColor = Color.FromName(value.ToString()); }
    }

    public static Primitive LastKey
    {
      get { return lastKey; }
    }

    public static void ShowMessage(Primitive text, Primitive title)
    {
      MessageBox.Show(window, text.ToString(), title.ToString());
    }

    public static void DrawText(Primitive x, Primitive y, Primitive text)
    {
      using (Graphics graphics = Draw())
      using (Brush brush = new SolidBrush(brushColor))
      {
        graphics.DrawString(text.ToString(), window.Font, brush, (float)x.ToNumber(), (float)y.ToNumber());
      }
    }

    public static void FillRectangle(Primitive x, Primitive y, Primitive width, Primitive height)
    {
      using (Graphics graphics = Draw())
      using (Brush brush = new SolidBrush(brushColor))
      {
        graphics.FillRectangle(brush, (float)x.ToNumber(), (float)y.ToNumber(), (float)width.ToNumber(), (float)height.ToNumber());
      }
    }

    // What is drawn goes on the window's bitmap, which the window shows until it is drawn over.
    static Graphics Draw()
    {
      Window.Invalidate();
      return Graphics.FromImage(window.BackgroundImage);
    }

    // Sizes the drawing area, keeping what is drawn on it.
    static void Resize(Size size)
    {
      Image drawn = window.BackgroundImage;
      Bitmap bitmap = new Bitmap(size.Width, size.Height);
      using (Graphics graphics = Graphics.FromImage(bitmap))
      {
        graphics.Clear(Color.White);
        if (drawn != null)
        {
          graphics.DrawImage(drawn, 0, 0);
        }
      }
      window.ClientSize = size;
      window.BackgroundImage = bitmap;
      if (drawn != null)
      {
        drawn.Dispose();
      }
    }

    static void Raise(SmallBasicCallback callback, KeyEventArgs e)
    {
      lastKey = e.KeyCode.ToString();
      if (callback != null)
      {
        callback();
      }
    }
  }
}
