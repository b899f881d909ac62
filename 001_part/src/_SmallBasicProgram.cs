/// <summary>
/// Shows the name and character code of keys pressed in a small graphics window, with one column
/// updated when a key goes down and another when it comes up. _Main sizes the window, hooks klavd
/// to KeyDown and klavu to KeyUp, shows a message box and draws the fixed labels. After that, every
/// update comes from the two handlers, which share the static keyName and keyCode fields as scratch
/// storage.
/// </summary>
sealed class _SmallBasicProgram
{
  static Microsoft.SmallBasic.Library.Primitive keyName;
  static Microsoft.SmallBasic.Library.Primitive keyCode;
  static void Main()
  {
    _Main();
  }
  static void _Main()
  {
    Microsoft.SmallBasic.Library.Internal.SmallBasicApplication.BeginProgram();
    Microsoft.SmallBasic.Library.GraphicsWindow.Title = "CodKey - коды клавиш";
    Microsoft.SmallBasic.Library.GraphicsWindow.Width = 300;
    Microsoft.SmallBasic.Library.GraphicsWindow.Height = 100;
    Microsoft.SmallBasic.Library.GraphicsWindow.KeyUp += klavu;
    Microsoft.SmallBasic.Library.GraphicsWindow.KeyDown += klavd;
    // Text.GetCharacter(13) inserts carriage returns so the message box text spans several lines.
    Microsoft.SmallBasic.Library.GraphicsWindow.ShowMessage("Codkey for SB1, 19.10.2021" + Microsoft.SmallBasic.Library.Text.GetCharacter(13) + "Designed by R.Sample" + Microsoft.SmallBasic.Library.Text.GetCharacter(13) + "https://keycodes-author.example", "CodKey");
    Microsoft.SmallBasic.Library.GraphicsWindow.BrushColor = "Red";
    // The header x positions 120 and 220 match the columns that klavd and klavu redraw.
    Microsoft.SmallBasic.Library.GraphicsWindow.DrawText(120, 20, "KeyDown");
    Microsoft.SmallBasic.Library.GraphicsWindow.DrawText(220, 20, "KeyUp");
    Microsoft.SmallBasic.Library.GraphicsWindow.BrushColor = "Blue";
    Microsoft.SmallBasic.Library.GraphicsWindow.DrawText(20, 40, "Символ:");
    Microsoft.SmallBasic.Library.GraphicsWindow.DrawText(20, 60, "Код:");
    Microsoft.SmallBasic.Library.TextWindow.PauseIfVisible();
    Microsoft.SmallBasic.Library.Internal.SmallBasicApplication.EndProgram();
  }
  static void klavd()
  {
    // keyName and keyCode are shared with klavu, so each handler overwrites what the other stored.
    keyName = Microsoft.SmallBasic.Library.GraphicsWindow.LastKey;
    // GetCharacterCode is given the key's name string, so a letter key named "A" yields 65.
    keyCode = Microsoft.SmallBasic.Library.Text.GetCharacterCode(keyName);
    // An empty key name skips the redraw, leaving the last shown values in place.
    if (Microsoft.SmallBasic.Library.Primitive.ConvertToBoolean(keyName != ""))
    {
      Microsoft.SmallBasic.Library.GraphicsWindow.BrushColor = "White";
      // The 70 by 40 white rectangle covers both text rows at y 40 and 60, erasing the old values
      // so new text does not overprint them.
      Microsoft.SmallBasic.Library.GraphicsWindow.FillRectangle(120, 40, 70, 40);
      Microsoft.SmallBasic.Library.GraphicsWindow.BrushColor = "Black";
      Microsoft.SmallBasic.Library.GraphicsWindow.DrawText(120, 40, keyName);
      Microsoft.SmallBasic.Library.GraphicsWindow.DrawText(120, 60, keyCode);
    }
  }
  static void klavu()
  {
    keyName = Microsoft.SmallBasic.Library.GraphicsWindow.LastKey;
    keyCode = Microsoft.SmallBasic.Library.Text.GetCharacterCode(keyName);
    if (Microsoft.SmallBasic.Library.Primitive.ConvertToBoolean(keyName != ""))
    {
      Microsoft.SmallBasic.Library.GraphicsWindow.BrushColor = "White";
      // Same steps as klavd, but in the KeyUp column at x 220.
      Microsoft.SmallBasic.Library.GraphicsWindow.FillRectangle(220, 40, 70, 40);
      Microsoft.SmallBasic.Library.GraphicsWindow.BrushColor = "Black";
      Microsoft.SmallBasic.Library.GraphicsWindow.DrawText(220, 40, keyName);
      Microsoft.SmallBasic.Library.GraphicsWindow.DrawText(220, 60, keyCode);
    }
  }
}
