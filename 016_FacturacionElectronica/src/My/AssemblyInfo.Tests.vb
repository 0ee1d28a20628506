' The tests of 016 call its Friend key builders (AccessKeys.CheckCodeBuilder, AccessKeyBuilder).
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("FacturacionElectronica.Tests")>
