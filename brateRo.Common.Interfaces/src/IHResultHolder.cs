namespace brateRo.Common.Interfaces
{
    public interface IHResultHolder
    {
        // Contains result of last executed operation
        int LastActionHResult { get; }
    
        // String presentation of LastActionHResult
        string LastActionResultStr { get; }
    }
}
