/*
 * Declares an empty public class with no members in the CERP_Library_Linq namespace.
 */
namespace CERP_Library_Linq
{
    public class LibPlaceholder
    {
    }
}
