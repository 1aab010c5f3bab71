/*
 * Declares an empty public type that has no state or behavior.
 */
namespace NET4_CS
{
    public class Messe
    {
    }
}
