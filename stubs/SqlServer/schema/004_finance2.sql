-- Part 004 finance/general jobs: the rights of user 13983 (the seed's user with every right) on the
-- deposit-slip centres and the WhatsApp / e-mail campaigns.
INSERT INTO fin_centre_users VALUES ('13983', '61'), ('13983', '62'), ('13983', '05');
INSERT INTO wa_rights VALUES ('13983', '61,62,05', 1000);
