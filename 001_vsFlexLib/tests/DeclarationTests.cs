/*
 * Checks by reflection that DispIds and signatures agree across the class, its dispatch interface,
 * the event interface and the delegates.
 */
using System;
using System.Linq;
using System.Reflection;
using System.Runtime.InteropServices;
using vsFlexLib;
using Xunit;

/// <summary>
/// Calls and events reach the control by DispId, so the declarations must agree with each other.
/// </summary>
public class DeclarationTests {

    /// <summary>
    /// Returns null when the method has no DispId attribute; two nulls compare equal, so a pair
    /// where neither side has one passes.
    /// </summary>
    private static int? DispIdOf(MethodInfo method) {
        return method.GetCustomAttribute<DispIdAttribute>()?.Value;
    }

    [Fact]
    public void EveryClassMemberCarriesTheDispIdOfItsDispatchInterfaceCounterpart() {
        InterfaceMapping map = typeof(vsFlexArrayClass).GetInterfaceMap(typeof(_DvsFlexArray));
        for (int i = 0; i < map.InterfaceMethods.Length; i++) {
            // GetInterfaceMap pairs the two arrays by index, and the failure message names the
            // class method.
            Assert.True(DispIdOf(map.InterfaceMethods[i]) == DispIdOf(map.TargetMethods[i]), map.TargetMethods[i].Name);
        }
    }

    [Fact]
    public void EveryEventHasADelegateMatchingTheEventInterfaceMethodOfTheSameName() {
        foreach (EventInfo ev in typeof(_DvsFlexArrayEvents_Event).GetEvents()) {
            MethodInfo source = typeof(_DvsFlexArrayEvents).GetMethod(ev.Name);
            Assert.True(source != null, ev.Name);
            Type[] expected = source.GetParameters().Select(p => p.ParameterType).ToArray();
            Type[] actual = ev.EventHandlerType.GetMethod("Invoke").GetParameters().Select(p => p.ParameterType).ToArray();
            // Compares only parameter types, in order; return types are not checked.
            Assert.Equal(expected, actual);
        }
    }
}
