-- Account self-service (Register, Confirm, ForgotPassword/ResetPassword, AddPhoneNumber/VerifyPhoneNumber):
-- whether the user's e-mail and phone were confirmed, and the security stamp the identity classes
-- renew on each password or phone change (reset and phone codes are tied to it).
ALTER TABLE users ADD COLUMN IF NOT EXISTS email_confirmed integer DEFAULT 0;
ALTER TABLE users ADD COLUMN IF NOT EXISTS phone_confirmed integer DEFAULT 0;
ALTER TABLE users ADD COLUMN IF NOT EXISTS security_stamp text;
