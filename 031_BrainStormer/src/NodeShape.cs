/// <summary>
/// Lists the four outline shapes available for drawing a node.
/// </summary>
public enum NodeShape
{
  Oval,
  Rectangle,
  RoundedRectangle,
  Diamond
}
