/*
 * Interface exposing the authorization objects for import and export profiles.
 */
namespace SolveVel.Base.Authorization
{
    public interface IAuthorization
    {
        ProfileAuthorizationBase ImportProfileAuthorization { get; }
        ProfileAuthorizationBase ExportProfileAuthorization { get; }
    }
}
