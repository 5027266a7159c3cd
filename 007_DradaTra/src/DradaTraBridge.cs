// DradaTraBridge is this helper's name for the bridge it serves: its types are 014's
// DrarivanTwainBridge, taken in here for every file.
global using DrarivanTwainBridge;

namespace DradaTraBridge
{
}
