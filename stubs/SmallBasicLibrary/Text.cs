// Stand-in for the Small Basic library (Microsoft.SmallBasic.Library), which no registry serves:
// characters and their codes.
namespace Microsoft.SmallBasic.Library
{
  public static class Text
  {
    public static Primitive GetCharacter(Primitive characterCode)
    {
      return ((char)characterCode.ToNumber()).ToString();
    }

    public static Primitive GetCharacterCode(Primitive character)
    {
      string text = character.ToString();
      return text.Length == 0 ? 0 : text[0];
    }
  }
}
