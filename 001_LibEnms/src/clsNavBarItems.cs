/*
 * Pairs an internal name with a display caption for a navigation item.
 */
namespace LibEnms
{
    public class clsNavBarItems
    {
        public string Name;
        public string Caption;
    }

}
