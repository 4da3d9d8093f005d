/*
 * Declares a menu class whose only member is an empty parameterless constructor.
 */
namespace Ralberen.TouchAndGestures.Objects
{
    public class MyCustomRadialMenu
    {
        public MyCustomRadialMenu()
        {

        }
    }
}
