/*
 * Declares an int-based enum with no named members, so its values can come only from casts.
 */
namespace OfficeControlLIB
{
    public enum calnonoShowDialogType
    {
    }
}
