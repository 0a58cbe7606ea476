using System.Windows.Forms;
namespace BYOBServiceLibrary
{
    /// <summary>
    /// Takes no arguments, so handlers get neither the sender nor the new value.
    /// </summary>
    public delegate void ChangedNUDValueHandler();

    /// <summary>
    /// A NumericUpDown that ignores the mouse wheel, so scrolling a page does not change inputs.
    /// </summary>
    public class NumericUpDownNoMouseWheel : NumericUpDown
    {
        protected override void OnMouseWheel(MouseEventArgs e)
        {
            HandledMouseEventArgs he = e as HandledMouseEventArgs;
            if (he != null) he.Handled = true;
        }
    }
}
