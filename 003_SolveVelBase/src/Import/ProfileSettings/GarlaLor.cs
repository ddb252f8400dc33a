/*
 * Four plain options, read through ImportProfileBase.GarlaLor; the template ids are ints starting
 * at 0.
 */
namespace SolveVel.Base.Import.ProfileSettings
{
    public class GarlaLor
    {
        public bool MAW_AutoCreateProjectAndFund { get; set; }
        public int MAW_WishChild_Fund_Template { get; set; }
        public int MAW_WishAssistChild_Fund_Template { get; set; }
        public bool MAW_CreateWishAssistVolunteerJob { get; set; }
    }
}
