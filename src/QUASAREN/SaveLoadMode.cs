/*
 * Selects whether an operation saves or loads.
 */
namespace QUASAREN
{
    public enum SaveLoadMode { Save, Load };
}
