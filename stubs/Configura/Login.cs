// Stand-in for the outside sign-in service (Configura.Lib.Credentials.Login) that 012_prideRa calls.
// No sign-in service is reachable here, so this stand-in ALWAYS refuses: every verification
// answers false and raises LoginCompleted with isAuth = false, and a sign-out finds no session.
// Nothing (key, setting, file or date) makes it accept.
using System;
using System.Threading.Tasks;

namespace Configura.Lib.Credentials
{
    public class LoginCompleteEventArgs : EventArgs
    {
        public bool isAuth { get; private set; }

        public LoginCompleteEventArgs(bool isAuth)
        {
            this.isAuth = isAuth;
        }
    }

    public class Login
    {
        public event EventHandler<LoginCompleteEventArgs> LoginCompleted;

        /// <summary>
        /// Verifies the user's sign-in for the given client (250 or 501). Always refused.
        /// </summary>
        public bool VerifyUserNamePassword(int clientId)
        {
            LoginCompleted?.Invoke(this, new LoginCompleteEventArgs(false));
            return false;
        }

        /// <summary>
        /// Signs the session out; no session was ever granted, so this answers false.
        /// </summary>
        public Task<bool> SessionSignOut()
        {
            return Task.FromResult(false);
        }
    }
}
