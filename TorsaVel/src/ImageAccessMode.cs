/*
 * Lists image access modes; the illegal mode is -1, outside the valid values 0 and 1.
 */
namespace TorsaVel {
    public enum ImageAccessMode {

        eIAReadOnly = 0,

        eIAReadWrite = 1,

        eIAIllegalAccessMode = -1,
    }
}
