/*
 * Defines the calls a child control makes on its diagram: reporting actions and asking for
 * selection count, zoom, bounds and possible link targets.
 */
using System.Drawing;
using System.Windows.Forms;

namespace BrainStormer
{
	public interface IDiagramControl
	{
		bool DiagramChildAction(Control Child, DgmControlAction Action, object Details);

		int SelectionCount();

		float CurrentZoom();

		 Rectangle GetDgmBounds();

		bool PossibleLinkTarget(ConceptNode node);
	}
}
