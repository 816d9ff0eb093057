/*
 * Holds one signed byte inside a class, so it is shared by reference.
 */
using System;
using Microsoft.VisualC;

using System.Runtime.CompilerServices;

class __boxed_System_SByte
{
    /// <summary>
    /// Mutable field: every holder of the same instance sees writes.
    /// </summary>
    public SByte Value;
}
