namespace K3LocalReadTheWebHost
{
  /// <summary>
  /// Two entities are equal when both displayName and licenseType match with ordinal string
  /// comparison. Null fields compare equal to null.
  /// </summary>
  class AuthorizedEntity
  {
    public string displayName { get; set; }

    public string licenseType { get; set; }

    public override bool Equals(object obj)
    {
      AuthorizedEntity entity = obj as AuthorizedEntity;

      if (entity == null)
        return false;

      return entity.displayName == displayName && entity.licenseType == licenseType;
    }

    //Note: GetHashCode must agree with Equals so entities work properly in hash based collections.
    public override int GetHashCode()
    {
      int nameHash = displayName == null ? 0 : displayName.GetHashCode();
      int typeHash = licenseType == null ? 0 : licenseType.GetHashCode();
      // Multiplying by 397 before the XOR keeps swapped name and type values from always producing
      // the same hash.
      return (nameHash * 397) ^ typeHash;
    }
  }
}
