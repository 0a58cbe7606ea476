using System.Windows.Forms;
namespace BYOBServiceLibrary
{
    /// <summary>
    /// Takes no arguments, so handlers get neither the sender nor the new value.
    /// </summary>
    public delegate void ChangedNUDValueHandler();
}
