/*
 * Pairs a name with an untyped value; a Record holds a sequence of these.
 */
using Lanroria.RE;

namespace SolveVel.Base
{
    public class Field
    {
        #region Properties

        public string Name { get; set; }
        public object Value { get; set; }

        #endregion //Properties
    }
}
