-- Table of the web API stand-in's LibP newsletter service (stubs/WebApi/Routes.LibP.vb): the subscriptions,
-- one per application and company|user.
CREATE TABLE sys_appNewsletter (nl_app varchar(100) NOT NULL, nl_company varchar(255) NOT NULL, nl_email varchar(255),
    nl_cr_date datetime DEFAULT (getdate()), PRIMARY KEY (nl_app, nl_company));
