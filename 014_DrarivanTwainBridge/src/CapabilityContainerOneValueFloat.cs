/*
 * Carries one capability code and a float value to SetCapability. The code is stored as an int, so
 * either capability enum can fill it, and InternalTwainDevice passes that number straight to the
 * SDK container.
 */
namespace DrarivanTwainBridge
{
    public class CapabilityContainerOneValueFloat
    {
        /// <summary>
        /// Constructor.
        /// </summary>
        public CapabilityContainerOneValueFloat()
        {

        }

        /// <summary>
        /// Constructor.
        /// </summary>
        public CapabilityContainerOneValueFloat(Capability capability)
        {
            Capability = (int)capability;
        }

        /// <summary>
        /// Constructor.
        /// </summary>
        public CapabilityContainerOneValueFloat(AdvancedCapability capability)
        {
            Capability = (int)capability;
        }

        public int Capability { get; set; }
        public float Value { get; set; }
    }
}
