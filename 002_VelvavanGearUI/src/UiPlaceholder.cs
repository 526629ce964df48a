/*
 * Declares a public class with no members, so it carries no behavior.
 */
namespace Velvavan.Gear.UI
{
    public class UiPlaceholder
    {
    }
}
