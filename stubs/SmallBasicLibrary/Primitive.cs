// Stand-in for the Small Basic library (Microsoft.SmallBasic.Library), which no registry serves:
// Small Basic's one kind of value, kept as its text.
using System.Globalization;

namespace Microsoft.SmallBasic.Library
{
#pragma warning disable CS0660, CS0661 // values compare with == and !=, as Small Basic does
  public struct Primitive
  {
    readonly string text;

    Primitive(string text)
    {
      this.text = text;
    }

    public static implicit operator Primitive(string text)
    {
      return new Primitive(text);
    }

    public static implicit operator Primitive(double number)
    {
      return new Primitive(number.ToString(CultureInfo.InvariantCulture));
    }

    public static Primitive operator ==(Primitive left, Primitive right)
    {
      return left.ToString() == right.ToString() ? "True" : "False";
    }

    public static Primitive operator !=(Primitive left, Primitive right)
    {
      return left.ToString() != right.ToString() ? "True" : "False";
    }

    public static bool ConvertToBoolean(Primitive value)
    {
      return string.Equals(value.ToString(), "True", System.StringComparison.OrdinalIgnoreCase);
    }

    internal double ToNumber()
    {
      double number;
      return double.TryParse(ToString(), NumberStyles.Float, CultureInfo.InvariantCulture, out number) ? number : 0;
    }

    // A default value, made by no constructor, holds no text: it reads as empty.
    public override string ToString()
    {
      return text ?? "";
    }
  }
}
