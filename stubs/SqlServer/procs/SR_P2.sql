-- Pre-registration code (Pre-OTP): column 0 the code, 1 the preferred mobile, 2 the preferred e-mail.
SELECT PreOTP, PreferredMobileNo, PreferredEMailID FROM sr_preotp WHERE PreOTP = @PreOTP;
