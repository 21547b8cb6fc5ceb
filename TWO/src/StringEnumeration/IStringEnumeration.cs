/*
 * Any class satisfies this, since object.ToString already supplies the member.
 */
namespace TWO.StringEnumeration
{
    public interface IStringEnumeration
    {
        string ToString();
    }
}
